// Stand-in for the gateway service's settings channel: answers XML-RPC get/set from the files in its folder.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Security;
using System.Text;
using System.Xml;

[assembly: AssemblyVersion("1.0.0.0")]
[assembly: AssemblyFileVersion("1.0.0.0")]

namespace SettingsService
{
    // Named: the element's attributes and children become struct members (text -> string, attributes -> nested struct).
    // Pairs: each child becomes a member named Key(child) with the value Value(child).
    // List: each child becomes a [key, value] pair in an array.
    // Indexed: the child at the 1-based request parameter Index, converted as Named.
    // NamedList: as Named, but a child element that holds entries becomes an array of [key, value] pairs as in List.
    enum Mode { Named, Pairs, List, Indexed, NamedList }

    class Section
    {
        public string File, Element;
        public Mode Mode;
        public Func<XmlElement, string> Key, Value;

        public Section(string file, string element, Mode mode, Func<XmlElement, string> key = null, Func<XmlElement, string> value = null)
        {
            File = file; Element = element; Mode = mode; Key = key; Value = value;
        }
    }

    static class Program
    {
        const string Settings = "VisendoMCS.xml";
        const string Filters = "LanmetorMCS.XML";
        const string Keywords = "LanmetorMCSFilters.XML";

        static string Attr0(XmlElement e) { return e.Attributes.Count > 0 ? e.Attributes[0].Value : ""; }
        static string Attr1(XmlElement e) { return e.Attributes.Count > 1 ? e.Attributes[1].Value : ""; }

        // An account is a single account (type 0) when its singleaccount element says on="True".
        static string AccountType(XmlElement e)
        {
            XmlElement single = e["singleaccount"];
            return single != null && single.GetAttribute("on").ToLower() == "true" ? "0" : "1";
        }

        // Section (the Command the admin sets) -> file in the service folder, first element of that name, mode.
        static readonly Dictionary<string, Section> Sections = new Dictionary<string, Section>
        {
            { "VisendoAntispam.General", new Section(Settings, "General", Mode.Named) },
            { "VisendoAntispam.Timeouts", new Section(Settings, "Timeouts", Mode.Named) },
            { "VisendoAntispam.Preparsed", new Section(Settings, "Preparsed", Mode.Pairs, Attr0, Attr1) },
            { "VisendoAntispam.Log", new Section(Settings, "Log", Mode.Named) },
            { "VisendoAntispam.Archiving", new Section(Settings, "Archiving", Mode.Named) },
            { "VisendoAntispam.Inbound", new Section(Settings, "Inbound", Mode.Named) },
            { "VisendoAntispam.InboundSmtp", new Section(Settings, "InboundSmtp", Mode.Named) },
            { "VisendoAntispam.Outbound", new Section(Settings, "Outbound", Mode.Named) },
            { "VisendoAntispam.Accounts", new Section(Settings, "accounts", Mode.Indexed) },
            { "VisendoAntispam.AccountInfo", new Section(Settings, "accounts", Mode.List, e => e.Name, AccountType) },
            { "VisendoAntispam.Whitelist", new Section(Settings, "Whitelist", Mode.List, Attr0, Attr1) },
            { "VisendoAntispam.PublicWhitelist", new Section(Settings, "PublicWhitelist", Mode.List, Attr0, Attr1) },
            { "VisendoAntispam.Mailinglists", new Section(Settings, "Mailinglists", Mode.List, Attr0, Attr1) },
            { "VisendoAntispam.Blacklist", new Section(Settings, "Blacklist", Mode.List, Attr0, Attr1) },
            { "VisendoAntispam.PublicBlacklist", new Section(Settings, "PublicBlacklist", Mode.List, Attr0, Attr1) },
            { "VisendoAntispam.PublicKeywords", new Section(Keywords, "PublicKeywords", Mode.List, Attr0, Attr1) },
            { "LanmetorAntispam.Filter", new Section(Filters, "Filter", Mode.Named) },
            { "LanmetorAntispam.WarningMail", new Section(Filters, "WarningEmail", Mode.Named) },
            { "LanmetorAntispam.PublicAttachments", new Section("Plugins/attachmentfilter.xml", "VISENDOMCS", Mode.NamedList, Attr0, Attr1) },
        };

        static void Main()
        {
            string folder = AppDomain.CurrentDomain.BaseDirectory;
            int port = ActivePort(Path.Combine(folder, "VisendoMCSComputers.XML"));
            HttpListener listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Prefixes.Add("http://localhost:" + port + "/");
            listener.Start();
            Console.WriteLine("Settings channel on 127.0.0.1:" + port + ", folder " + folder);
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                string answer;
                try
                {
                    string body;
                    using (StreamReader reader = new StreamReader(context.Request.InputStream, Encoding.UTF8))
                        body = reader.ReadToEnd();
                    answer = Response(Answer(folder, body));
                }
                catch (Exception ex)
                {
                    answer = Fault(ex.Message);
                }
                byte[] bytes = Encoding.UTF8.GetBytes(answer);
                context.Response.ContentType = "text/xml";
                context.Response.ContentLength64 = bytes.Length;
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
        }

        // The port of the first <Computers> entry whose third attribute is "true" (attributes by position: name, port, active).
        static int ActivePort(string file)
        {
            XmlDocument doc = new XmlDocument();
            doc.Load(file);
            foreach (XmlElement computer in doc.GetElementsByTagName("Computers"))
                if (computer.Attributes.Count >= 3 && computer.Attributes[2].Value.ToLower() == "true")
                    return int.Parse(computer.Attributes[1].Value);
            throw new Exception("No active entry in " + file);
        }

        // Answers one methodCall "<Section>.get" / "<Section>.set" with the <value> to return.
        static string Answer(string folder, string body)
        {
            XmlDocument call = new XmlDocument();
            call.LoadXml(body);
            string methodName = call.SelectSingleNode("/methodCall/methodName").InnerText;
            List<KeyValuePair<string, string>> parameters = new List<KeyValuePair<string, string>>();
            foreach (XmlElement member in call.SelectNodes("/methodCall/params/param/value/struct/member"))
                parameters.Add(new KeyValuePair<string, string>(member["name"].InnerText, member["value"].InnerText));

            int dot = methodName.LastIndexOf('.');
            Section section;
            if (dot < 0 || !Sections.TryGetValue(methodName.Substring(0, dot), out section))
                throw new Exception("Unknown section: " + methodName);
            string verb = methodName.Substring(dot + 1);

            string file = Path.Combine(folder, section.File);
            XmlDocument doc = new XmlDocument();
            doc.Load(file);
            XmlElement element = (XmlElement)doc.GetElementsByTagName(section.Element)[0];
            if (element == null)
                throw new Exception("No <" + section.Element + "> in " + section.File);
            List<XmlElement> children = element.ChildNodes.OfType<XmlElement>().ToList();

            if (verb == "set" && section.Mode == Mode.Named)
            {
                string value = "";
                foreach (KeyValuePair<string, string> parameter in parameters)
                {
                    XmlElement target = element[parameter.Key];
                    if (target == null)
                        throw new Exception("No <" + parameter.Key + "> in <" + section.Element + ">");
                    target.InnerText = value = parameter.Value;
                }
                doc.Save(file);
                return Text(value);
            }
            if (verb != "get")
                throw new Exception("Unknown method: " + methodName);

            switch (section.Mode)
            {
                case Mode.Named:
                    return Node(element);
                case Mode.Pairs:
                    return "<value><struct>" + string.Concat(children.Select(c => Member(section.Key(c), Text(section.Value(c))))) + "</struct></value>";
                case Mode.List:
                    return List(element, section);
                case Mode.NamedList:
                    return "<value><struct>" + string.Concat(children.Select(c =>
                        Member(c.Name, c.ChildNodes.OfType<XmlElement>().Any() ? List(c, section) : Node(c)))) + "</struct></value>";
                default:
                    string index = parameters.Where(p => p.Key == "Index").Select(p => p.Value).FirstOrDefault();
                    int position;
                    if (!int.TryParse(index, out position) || position < 1 || position > children.Count)
                        throw new Exception("No entry " + index + " in <" + section.Element + ">");
                    return Node(children[position - 1]);
            }
        }

        // Each child element -> a [key, value] pair in an array.
        static string List(XmlElement element, Section section)
        {
            return "<value><array><data>" + string.Concat(element.ChildNodes.OfType<XmlElement>().Select(c =>
                "<value><array><data><value>" + SecurityElement.Escape(section.Key(c)) + "</value>" + Text(section.Value(c)) + "</data></array></value>")) + "</data></array></value>";
        }

        // An element with attributes or child elements -> struct of those; otherwise its text.
        static string Node(XmlElement e)
        {
            List<XmlElement> children = e.ChildNodes.OfType<XmlElement>().ToList();
            if (!e.HasAttributes && children.Count == 0)
                return Text(e.InnerText);
            return "<value><struct>"
                + string.Concat(e.Attributes.Cast<XmlAttribute>().Select(a => Member(a.Name, Text(a.Value))))
                + string.Concat(children.Select(c => Member(c.Name, Node(c))))
                + "</struct></value>";
        }

        static string Member(string name, string value)
        {
            return "<member><name>" + SecurityElement.Escape(name) + "</name>" + value + "</member>";
        }

        static string Text(string text)
        {
            return text == "" ? "<value/>" : "<value><string>" + SecurityElement.Escape(text) + "</string></value>";
        }

        static string Response(string value)
        {
            return "<?xml version=\"1.0\"?><methodResponse><params><param>" + value + "</param></params></methodResponse>";
        }

        static string Fault(string message)
        {
            return "<?xml version=\"1.0\"?><methodResponse><fault><value><struct>"
                + Member("faultCode", "<value><int>1</int></value>") + Member("faultString", Text(message))
                + "</struct></value></fault></methodResponse>";
        }
    }
}
