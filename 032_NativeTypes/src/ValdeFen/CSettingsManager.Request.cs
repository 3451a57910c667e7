using System;
using System.IO;
using System.Net;
using System.Security;
using System.Text;
using System.Xml;

namespace ValdeFen
{
    /// <summary>
    /// The request half of the settings client: an XML-RPC call over HTTP. Each parameter goes as
    /// a struct with one string member (name, value); the parameters are cleared by each
    /// SendRequest. A fault answer throws an Exception carrying the faultString.
    /// </summary>
    public partial class CSettingsManager
    {
        private StringBuilder m_sbParams = new StringBuilder();

        public unsafe void Connect(string serverName, Int32 serverPort)
        {
            StringUtilities.StringConvertor host = new StringUtilities.StringConvertor(serverName);
            try
            {
                NativeModule.ConnectXmlRpcClient(pXMLSettingsClient, host.NativeCharPtr, serverPort);
            }
            finally
            {
                host.Dispose();
            }
        }

        public unsafe void Disconnect()
        {
            NativeModule.DisconnectXmlRpcClient(pXMLSettingsClient);
        }

        /// <summary>
        /// The type is not sent: every value goes as a string.
        /// </summary>
        public void AddRequestParameter(string name, string value, int type)
        {
            m_sbParams.Append("<param><value><struct><member><name>" + SecurityElement.Escape(name) +
                "</name><value><string>" + SecurityElement.Escape(value) +
                "</string></value></member></struct></value></param>");
            m_nParamIndex++;
        }

        public unsafe XmlDocument SendRequest(string methodName)
        {
            string body = "<?xml version=\"1.0\"?><methodCall><methodName>" + SecurityElement.Escape(methodName) +
                "</methodName><params>" + m_sbParams.ToString() + "</params></methodCall>";
            m_sbParams.Length = 0;
            m_nParamIndex = 0;

            string url = "http://" + new string((char*)pXMLSettingsClient->m_pHost) + ":" + pXMLSettingsClient->m_nPort + "/RPC2";
            HttpWebRequest request = (HttpWebRequest)WebRequest.Create(url);
            request.Method = "POST";
            request.ContentType = "text/xml";
            // The settings service is reached directly, one connection per request, as a plain
            // XML-RPC client does it (no proxy, no "Expect: 100-continue").
            request.Proxy = null;
            request.KeepAlive = false;
            request.ServicePoint.Expect100Continue = false;
            byte[] data = Encoding.UTF8.GetBytes(body);
            request.ContentLength = data.Length;
            using (Stream stream = request.GetRequestStream())
                stream.Write(data, 0, data.Length);

            XmlDocument xDoc = new XmlDocument();
            xDoc.PreserveWhitespace = false;
            using (WebResponse response = request.GetResponse())
                xDoc.Load(response.GetResponseStream());
            XmlNode fault = xDoc.SelectSingleNode("/methodResponse/fault");
            if (fault != null)
            {
                XmlNode faultString = fault.SelectSingleNode(".//member[name='faultString']/value");
                m_sLastError = faultString != null ? faultString.InnerText : fault.InnerText;
                throw new Exception(m_sLastError);
            }
            return xDoc;
        }

        public unsafe void CleanUp()
        {
            if (pXMLSettingsClient != null)
            {
                NativeModule.DisconnectXmlRpcClient(pXMLSettingsClient);
                NativeModule.delete(pXMLSettingsClient);
                pXMLSettingsClient = null;
            }
        }
    }
}
