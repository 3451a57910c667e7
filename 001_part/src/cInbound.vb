' Provides editors for the inbound side of the server configuration as nested classes. SMTPServer
' loads its values through getConfigField under the Inbound command, lists member names from a
' separate user filter file, and saves by rebuilding the whole Inbound element of the
' configuration XML file. Proxy combines values read under the InboundSmtp command with values
' copied from a freshly loaded cOutbound.Outbound, and its save writes back only two of them. A
' get call fills and returns the same instance and overwrites any unsaved edits.
Option Strict On
Imports System.Xml

Public Class cInbound

    ''' <summary>
    ''' Fields follow the children that save writes: five plain values plus four authentication
    ''' values stored as attributes of one element.
    ''' </summary>
    Class SMTPServer
        Private _server As String
        Private _port As Integer
        Private _undeliveryreporst As Boolean

        Private _pmaddress As String
        Private _useSSL As Boolean

        Private _useSMTPAuth As Boolean
        Private _method As Integer
        Private _smtpuser As String
        Private _smtppass As String

        Property SmtpPass() As String
            Get
                Return _smtppass
            End Get
            Set(ByVal value As String)
                _smtppass = value
            End Set
        End Property

        Property SmtpUser() As String
            Get
                Return _smtpuser
            End Get
            Set(ByVal value As String)
                _smtpuser = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the integer kept in the method attribute of the UseSMTPAuth element.
        ''' </summary>
        Property Method() As Integer
            Get
                Return _method
            End Get
            Set(ByVal value As Integer)
                _method = value
            End Set
        End Property


        Property UseSMTPAuth() As Boolean
            Get
                Return _useSMTPAuth
            End Get
            Set(ByVal value As Boolean)
                _useSMTPAuth = value
            End Set
        End Property


        Property Server() As String
            Get
                Return _server
            End Get
            Set(ByVal value As String)
                _server = value
            End Set
        End Property

        Property Port() As Integer
            Get
                Return _port
            End Get
            Set(ByVal value As Integer)
                _port = value
            End Set
        End Property


        Property Undeliveryreport() As Boolean
            Get
                Return _undeliveryreporst
            End Get
            Set(ByVal value As Boolean)
                _undeliveryreporst = value
            End Set
        End Property

        Property PmAddress() As String
            Get
                Return _pmaddress
            End Get
            Set(ByVal value As String)
                _pmaddress = value
            End Set
        End Property

        Property UseSSL() As Boolean
            Get
                Return _useSSL
            End Get
            Set(ByVal value As Boolean)
                _useSSL = value
            End Set
        End Property

        Function getSmtpConfiguration() As SMTPServer
            ' Qualified with Globals because a bare Method inside this class resolves to the
            ' class's own Integer property; under Option Strict assigning the string to it would
            ' not compile.
            Globals.Method = "get"
            Command = "VisendoAntispam.Inbound"
            _server = CStr(getConfigField("server", "", "", ""))
            _port = CInt(getConfigField("port", "", "", ""))
            _undeliveryreporst = CBool(getConfigField("undeliveryreport", "", "", ""))
            _pmaddress = CStr(getConfigField("pmaddress", "", "", ""))
            _useSSL = CBool(getConfigField("UseSSL", "", "", ""))
            ' The key "on" fills UseSMTPAuth; save writes it as the on attribute of the
            ' UseSMTPAuth element, next to method, smtpuser and smtppass.
            _useSMTPAuth = CBool(getConfigField("on", "", "", ""))
            _method = CInt(getConfigField("method", "", "", ""))
            _smtpuser = CStr(getConfigField("smtpuser", "", "", ""))
            _smtppass = CStr(getConfigField("smtppass", "", "", ""))

            Return Me
        End Function

        ''' <summary>
        ''' Streams the user filter file in the Inbound folder under the server path and collects
        ''' the name of every element at depth 1, that is each direct child of the root, in document
        ''' order. Deeper elements and the root are skipped, duplicate names are kept, and a root
        ''' with no child elements gives an empty list; a missing file throws on the first Read, and
        ''' the Using block closes the reader on any exit.
        ''' </summary>
        Function getInboundMembers() As ArrayList
            Dim membersarray As New ArrayList
            Using reader As XmlReader = New XmlTextReader(getServerpath() & "Inbound/UserFilterconfig.xml")
                While reader.Read
                    ' The root is at depth 0; a child's end tag is also at depth 1 but has
                    ' NodeType EndElement, so each child is added once.
                    If (reader.NodeType = XmlNodeType.Element And reader.Depth = 1) Then
                        membersarray.Add(reader.Name)
                    End If
                End While
            End Using
            Return membersarray
        End Function

        ''' <summary>
        ''' RemoveAll clears every child and attribute of the first Inbound element before it is
        ''' rebuilt, so anything stored there that this class does not hold is dropped on save. The
        ''' new children go in a fixed order: server, port, undeliveryreport, pmaddress, UseSSL,
        ''' then UseSMTPAuth.
        ''' </summary>
        Sub save()
            Dim document As New XmlDocument()
            document.Load(getServerpath() & "VisendoMCS.xml")
            ' If no Inbound element exists, nodeList(0) is Nothing and RemoveAll throws before the
            ' file is written.
            Dim nodeList As XmlNodeList = document.GetElementsByTagName("Inbound")


            nodeList(0).RemoveAll()
            Dim serverelement As XmlElement = document.CreateElement("server")
            serverelement.InnerText = Server
            Dim portelement As XmlElement = document.CreateElement("port")
            ' Numbers and flags become text through CStr, so port 25 is written as "25" and a True
            ' flag as "True".
            portelement.InnerText = CStr(Port)
            Dim undeliveryreportelement As XmlElement = document.CreateElement("undeliveryreport")
            undeliveryreportelement.InnerText = CStr(Undeliveryreport)

            Dim pmaddresselement As XmlElement = document.CreateElement("pmaddress")
            pmaddresselement.InnerText = PmAddress
            Dim useSSLelement As XmlElement = document.CreateElement("UseSSL")
            useSSLelement.InnerText = CStr(UseSSL)

            'Only the SMTPAuth element contains attributes.
            Dim smtpAuthElement As XmlElement = document.CreateElement("UseSMTPAuth")
            Dim smtpAuthattr As XmlAttribute = document.CreateAttribute("on")
            ' The four attributes are appended below in the order on, method, smtpuser, smtppass;
            ' SmtpPass is written exactly as held in the property.
            smtpAuthattr.Value = CStr(UseSMTPAuth)
            Dim smtpmethodattr As XmlAttribute = document.CreateAttribute("method")
            smtpmethodattr.Value = CStr(Method)
            Dim smtpuserattr As XmlAttribute = document.CreateAttribute("smtpuser")
            smtpuserattr.Value = SmtpUser
            Dim smtppassattr As XmlAttribute = document.CreateAttribute("smtppass")
            smtppassattr.Value = SmtpPass

            smtpAuthElement.Attributes.Append(smtpAuthattr)
            smtpAuthElement.Attributes.Append(smtpmethodattr)
            smtpAuthElement.Attributes.Append(smtpuserattr)
            smtpAuthElement.Attributes.Append(smtppassattr)

            ' Children are appended only after all of them are built, so the element ends up with
            ' exactly these six children in this order.
            nodeList(0).AppendChild(serverelement)
            nodeList(0).AppendChild(portelement)
            nodeList(0).AppendChild(undeliveryreportelement)

            nodeList(0).AppendChild(pmaddresselement)
            nodeList(0).AppendChild(useSSLelement)

            nodeList(0).AppendChild(smtpAuthElement)


            document.Save(getServerpath() & "VisendoMCS.xml")
        End Sub
    End Class

    ''' <summary>
    ''' Combines two sources: Port, DomainAuth, UseSpecificIP, Server, AllowIPS and the five
    ''' authentication values come from the outbound configuration, the rest from the InboundSmtp
    ''' section.
    ''' </summary>
    Class Proxy
        Private _InboundMX As Boolean
        Private _port As Integer
        Private _maxmailnumber As Integer
        Private _domainauth As Boolean
        Private _useSpecificIP As Boolean
        Private _server As String
        Private _domain As String
        Private _attachmentextract As Boolean
        Private _sendspam As Boolean
        Private _aggressivity As Integer
        Private _learningmethod As String
        Private _learnfriends As Boolean
        Private _learnblocked As Boolean
        Private _learnresend As Boolean
        Private _ignorehtmltags As Boolean
        Private _allowIPS As Boolean
        Private _useSMTPAuth As Boolean

        Private _methodCram As Boolean
        Private _methodPlain As Boolean
        Private _smtpuser As String
        Private _smtppass As String
        Private _allowed_computers() As String


        Property Allowed_Computers() As String()
            Get
                Return _allowed_computers
            End Get
            Set(ByVal value As String())
                _allowed_computers = value
            End Set
        End Property

        Property smtppass() As String
            Get
                Return _smtppass
            End Get
            Set(ByVal value As String)
                _smtppass = value
            End Set
        End Property

        Property smtpuser() As String
            Get
                Return _smtpuser
            End Get
            Set(ByVal value As String)
                _smtpuser = value
            End Set
        End Property


        Property MethodPlain() As Boolean
            Get
                Return _methodPlain
            End Get
            Set(ByVal value As Boolean)
                _methodPlain = value
            End Set
        End Property


        Property MethodCram() As Boolean
            Get
                Return _methodCram
            End Get
            Set(ByVal value As Boolean)
                _methodCram = value
            End Set
        End Property


        Property UseSMTPAuth() As Boolean
            Get
                Return _useSMTPAuth
            End Get
            Set(ByVal value As Boolean)
                _useSMTPAuth = value
            End Set
        End Property


        Property AllowIPS() As Boolean
            Get
                Return _allowIPS
            End Get
            Set(ByVal value As Boolean)
                _allowIPS = value
            End Set
        End Property


        Property Ignorehtmltags() As Boolean
            Get
                Return _ignorehtmltags
            End Get
            Set(ByVal value As Boolean)
                _ignorehtmltags = value
            End Set
        End Property

        Property Learnresend() As Boolean
            Get
                Return _learnresend
            End Get
            Set(ByVal value As Boolean)
                _learnresend = value
            End Set
        End Property
        Property Learnblocked() As Boolean
            Get
                Return _learnblocked
            End Get
            Set(ByVal value As Boolean)
                _learnblocked = value
            End Set
        End Property
        Property Learnfriends() As Boolean
            Get
                Return _learnfriends
            End Get
            Set(ByVal value As Boolean)
                _learnfriends = value
            End Set
        End Property
        Property LearningMethod() As String
            Get
                Return _learningmethod
            End Get
            Set(ByVal value As String)
                _learningmethod = value
            End Set
        End Property
        Property Aggressivity() As Integer
            Get
                Return _aggressivity
            End Get
            Set(ByVal value As Integer)
                _aggressivity = value
            End Set
        End Property
        Property Sendspam() As Boolean
            Get
                Return _sendspam
            End Get
            Set(ByVal value As Boolean)
                _sendspam = value
            End Set
        End Property
        Property Attachmentextract() As Boolean
            Get
                Return _attachmentextract
            End Get
            Set(ByVal value As Boolean)
                _attachmentextract = value
            End Set
        End Property
        Property Domain() As String
            Get
                Return _domain
            End Get
            Set(ByVal value As String)
                _domain = value
            End Set
        End Property
        Property Server() As String
            Get
                Return _server
            End Get
            Set(ByVal value As String)
                _server = value
            End Set
        End Property
        Property UseSpecificIP() As Boolean
            Get
                Return _useSpecificIP
            End Get
            Set(ByVal value As Boolean)
                _useSpecificIP = value
            End Set
        End Property
        Property DomainAuth() As Boolean
            Get
                Return _domainauth
            End Get
            Set(ByVal value As Boolean)
                _domainauth = value
            End Set
        End Property
        Property InboundMX() As Boolean
            Get
                Return _InboundMX
            End Get
            Set(ByVal value As Boolean)
                _InboundMX = value
            End Set
        End Property
        Property Port() As Integer
            Get
                Return _port
            End Get
            Set(ByVal value As Integer)
                _port = value
            End Set
        End Property
        Property MaxMailNumber() As Integer
            Get
                Return _maxmailnumber
            End Get
            Set(ByVal value As Integer)
                _maxmailnumber = value
            End Set
        End Property

        ''' <summary>
        ''' Loads a new cOutbound.Outbound first and only then sets Method and Command, so the reads
        ''' below use the InboundSmtp command even if that load changes the shared values. Every
        ''' call rebuilds both sources and discards unsaved edits on this instance.
        ''' </summary>
        Function getProxyConfiguration() As Proxy
            Dim outb As New cOutbound.Outbound
            outb.getOutboundConfiguration()
            Method = "get"
            Command = "VisendoAntispam.InboundSmtp"

            ' InboundMX is read with the key "on" and saved as the on attribute of the InboundMX
            ' element.
            InboundMX = CBool(getConfigField("on", "", "", ""))
            ' Copied values are snapshots: changing Port or Server on this object does not touch
            ' the outbound object, and this class's save does not write them.
            Port = outb.port
            MaxMailNumber = CInt(getConfigField("maxmailnumber", "", "", ""))
            DomainAuth = outb.domainauth
            UseSpecificIP = outb.UseSpecificIp
            Server = outb.server
            Domain = CStr(getConfigField("domain", "", "", ""))
            Attachmentextract = CBool(getConfigField("atachmentextract", "", "", ""))
            Sendspam = CBool(getConfigField("sendspam", "", "", ""))
            ' Aggressivity goes through CInt, so a stored "2" becomes 2; text CInt cannot parse
            ' throws InvalidCastException and stops the load midway, leaving later properties at
            ' their earlier values.
            Aggressivity = CInt(getConfigField("aggressivity", "", "", ""))
            LearningMethod = CStr(getConfigField("learningmethod", "", "", ""))
            Learnfriends = CBool(getConfigField("learnfriends", "", "", ""))
            Learnblocked = CBool(getConfigField("learnblocked", "", "", ""))
            Learnresend = CBool(getConfigField("learnresend", "", "", ""))
            Ignorehtmltags = CBool(getConfigField("ignorethmltags", "", "", ""))
            AllowIPS = outb.allowIPS
            UseSMTPAuth = outb.UseSMTPAuth
            MethodCram = outb.methodCram
            MethodPlain = outb.methodPlain
            smtpuser = outb.smtpuser
            smtppass = outb.smtppass

            Return Me
        End Function

        ''' <summary>
        ''' The InboundSmtp element is found by tag name anywhere in the document and its two
        ''' children by name, so their position under it does not matter; if either child or the on
        ''' attribute is missing, the indexer returns Nothing and the assignment throws before Save.
        ''' </summary>
        Sub save()
            Dim document As New XmlDocument()
            document.Load(getServerpath() & "VisendoMCS.xml")
            ' Writes what the proxy page sets: the gateway switch and the maximum mail count.
            Dim proxyelement As XmlNode = document.GetElementsByTagName("InboundSmtp")(0)
            proxyelement("InboundMX").Attributes("on").Value = CStr(InboundMX)
            ' InnerText replaces the whole content of maxmailnumber, so 50 is written as "50".
            proxyelement("maxmailnumber").InnerText = CStr(MaxMailNumber)
            document.Save(getServerpath() & "VisendoMCS.xml")
        End Sub

    End Class

End Class
