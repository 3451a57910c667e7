/*
 * Holds a native XmlRpcClient built in unmanaged memory and connects it to a settings server. The
 * parameterless constructor creates the encoder, formatter and memory stream, allocates raw memory
 * with NativeModule.@new and constructs the client in place. The two-argument constructor runs
 * that first through this(), then converts the server name to a native character string with
 * StringConvertor for ConnectXmlRpcClient. Explicit Dispose calls CleanUp via Dispose(true).
 */
using System;
using System.Text;
using System.IO;


using System.Net.Sockets;
using System.Runtime.Serialization.Formatters.Binary;

namespace ValdeFen
{
    public partial class CSettingsManager : IDisposable
    {
        /// <summary>
        /// Format string with one placeholder, so string.Format(headerTemplate, "Item") gives
        /// "&lt;Item&gt;".
        /// </summary>
        public static string headerTemplate = "<{0}>";
        private string m_sLastError = null;
        private TcpClient tcpClient = null;
        private int m_nParamIndex = 0;
        private unsafe dalvaRo.XmlRpcValue* ReqArgs = default(dalvaRo.XmlRpcValue*);
        private NetworkStream tcpStream = null;
        private MemoryStream memoryStream = null;
        /// <summary>
        /// Static, so every construction replaces the one encoder shared by all instances.
        /// </summary>
        private static ASCIIEncoding encoder;
        private BinaryFormatter formatter = null;
        private string objectHeader = null;
        private unsafe dalvaRo.XmlRpcClient* pXMLSettingsClient = default(dalvaRo.XmlRpcClient*);

        /// <summary>
        /// Constructor which creates the settings client and connects it to the given server.
        /// </summary>
        /// <param name="serverName">Name of the settings server</param>
        /// <param name="serverPort">Port of the settings server</param>
        public unsafe CSettingsManager(string serverName, Int32 serverPort)
            : this()
        {
            StringUtilities.StringConvertor host = null;
            try
            {
                host = new StringUtilities.StringConvertor(serverName);
                // The inner try disposes the converter if the native connect throws, and on
                // success it is disposed right after, so it is released on both paths.
                try
                {
                    // pXMLSettingsClient was set by the chained parameterless constructor, which
                    // finishes before this body runs.
                    NativeModule.ConnectXmlRpcClient(pXMLSettingsClient, host.NativeCharPtr, serverPort);
                }
                catch
                {
                    host.Dispose();
                    throw;
                }
                host.Dispose();
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
        }

        public unsafe CSettingsManager()
        {
            encoder = new System.Text.ASCIIEncoding();
            formatter = new BinaryFormatter();
            memoryStream = new MemoryStream();

            dalvaRo.XmlRpcClient* tmpClient = (dalvaRo.XmlRpcClient*)NativeModule.@new((uint)sizeof(dalvaRo.XmlRpcClient));
            dalvaRo.XmlRpcClient* client;
            try
            {
                // If the raw allocation returned null, construction is skipped and the field ends
                // up null; if construction throws, the raw block is deleted and the exception
                // rethrown.
                if (tmpClient != null)
                    client = NativeModule.ConstructXmlRpcClient(tmpClient, 0);
                else
                    client = null;
            }
            catch
            {
                NativeModule.delete(tmpClient);
                throw;
            }
            pXMLSettingsClient = client;
            m_nParamIndex = 0;
        }

        /// <summary>
        /// Returns m_sLastError, which stays null until something assigns it.
        /// </summary>
        public String GetLastError()
        {
            return m_sLastError;
        }

        #region IDisposable Members

        protected virtual void Dispose(bool disposing)
        {
            if (disposing == true)
            {
                CleanUp();
            }

            
        }

        public void Dispose()
        {
            Dispose(true);

            // Take yourself off of the finalization queue 
            // to prevent finalization code for this object
            // from executing a second time.
            GC.SuppressFinalize(this);
        }

        #endregion
    }
}
