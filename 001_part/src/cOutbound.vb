Option Strict On
Imports System.Xml

''' <summary>
''' Settings of the outbound gateway. getOutboundConfiguration fills the instance from the
''' configuration store and returns Me; save writes the Outbound element of VisendoMCS.xml under
''' getServerpath().
''' </summary>
Public Class cOutbound

    ''' <summary>
    ''' The object holds one copy of the outbound gateway settings. It is loaded by
    ''' getOutboundConfiguration and written back by save. Every property maps to an XML element of
    ''' the same name, except Outbound, which is stored as "gateway".
    ''' </summary>
    Class Outbound
        Private _outbound As Boolean
        Private _port As Integer
        Private _server As String
        Private _domainauth As Boolean
        Private _useSpecificIp As Boolean
        Private _domain As String
        Private _useSMTPAuth As Boolean
        Private _methodCram As Boolean
        Private _methodPlain As Boolean
        Private _smtpuser As String
        Private _smtppass As String
        Private _useRemoteProxy As Boolean
        Private _remoteProxyServer As String
        Private _remoteProxyPort As Integer
        Private _smartUseSMTPAuth As Boolean
        Private _method As Integer
        Private _smartSMTPUser As String
        Private _smartSMTPPass As String
        Private _allowIPS As Boolean
        ''' <summary>
        ''' Starts as an empty array, so String.Join in save gets an empty list rather than Nothing
        ''' when save runs before any load.
        ''' </summary>
        Private _allowed_computers() As String = New String() {}
        Private _retryMinutes As Integer
        Private _retries As Integer
        Private _retryHours As Integer
        Private _globaltries As Integer

        Property Outbound() As Boolean
            Get
                Return _outbound
            End Get
            Set(ByVal value As Boolean)
                _outbound = value
            End Set
        End Property
        Property port() As Integer
            Get
                Return _port
            End Get
            Set(ByVal value As Integer)
                _port = value
            End Set
        End Property
        Property server() As String
            Get
                Return _server
            End Get
            Set(ByVal value As String)
                _server = value
            End Set
        End Property
        Property domainauth() As Boolean
            Get
                Return _domainauth
            End Get
            Set(ByVal value As Boolean)
                _domainauth = value
            End Set
        End Property
        Property UseSpecificIp() As Boolean
            Get
                Return _useSpecificIp
            End Get
            Set(ByVal value As Boolean)
                _useSpecificIp = value
            End Set
        End Property
        Property domain() As String
            Get
                Return _domain
            End Get
            Set(ByVal value As String)
                _domain = value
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
        Property methodCram() As Boolean
            Get
                Return _methodCram
            End Get
            Set(ByVal value As Boolean)
                _methodCram = value
            End Set
        End Property
        Property methodPlain() As Boolean
            Get
                Return _methodPlain
            End Get
            Set(ByVal value As Boolean)
                _methodPlain = value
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
        Property smtppass() As String
            Get
                Return _smtppass
            End Get
            Set(ByVal value As String)
                _smtppass = value
            End Set
        End Property
        Property UseRemoteProxy() As Boolean
            Get
                Return _useRemoteProxy
            End Get
            Set(ByVal value As Boolean)
                _useRemoteProxy = value
            End Set
        End Property
        Property RemoteProxyServer() As String
            Get
                Return _remoteProxyServer
            End Get
            Set(ByVal value As String)
                _remoteProxyServer = value
            End Set
        End Property
        Property RemoteProxyPort() As Integer
            Get
                Return _remoteProxyPort
            End Get
            Set(ByVal value As Integer)
                _remoteProxyPort = value
            End Set
        End Property
        Property smartUseSMTPAuth() As Boolean
            Get
                Return _smartUseSMTPAuth
            End Get
            Set(ByVal value As Boolean)
                _smartUseSMTPAuth = value
            End Set
        End Property
        ''' <summary>Login method at the smart host: 0 none, 1 CRAM-MD5, 2 AUTH LOGIN, 3 PLAIN, 4 NTLM.</summary>
        Property method() As Integer
            Get
                Return _method
            End Get
            Set(ByVal value As Integer)
                _method = value
            End Set
        End Property
        Property SmartSMTPUser() As String
            Get
                Return _smartSMTPUser
            End Get
            Set(ByVal value As String)
                _smartSMTPUser = value
            End Set
        End Property
        Property SmartSMTPPass() As String
            Get
                Return _smartSMTPPass
            End Get
            Set(ByVal value As String)
                _smartSMTPPass = value
            End Set
        End Property
        Property allowIPS() As Boolean
            Get
                Return _allowIPS
            End Get
            Set(ByVal value As Boolean)
                _allowIPS = value
            End Set
        End Property
        Property Allowed_Computers() As String()
            Get
                Return _allowed_computers
            End Get
            Set(ByVal value As String())
                _allowed_computers = value
            End Set
        End Property
        Property retryMinutes() As Integer
            Get
                Return _retryMinutes
            End Get
            Set(ByVal value As Integer)
                _retryMinutes = value
            End Set
        End Property
        Property retries() As Integer
            Get
                Return _retries
            End Get
            Set(ByVal value As Integer)
                _retries = value
            End Set
        End Property
        Property retryHours() As Integer
            Get
                Return _retryHours
            End Get
            Set(ByVal value As Integer)
                _retryHours = value
            End Set
        End Property
        Property globaltries() As Integer
            Get
                Return _globaltries
            End Get
            Set(ByVal value As Integer)
                _globaltries = value
            End Set
        End Property

        ''' <summary>
        ''' Fills this instance from the VisendoAntispam.Outbound section and returns the same object.
        ''' Allowed_Computers is stored as one text with the entries separated by ";".
        ''' </summary>
        Function getOutboundConfiguration() As Outbound
            ' Both shared Globals values must be set before the reads below, because every
            ' unqualified getConfigField call reads the section they name.
            Globals.Method = "get"
            Globals.Command = "VisendoAntispam.Outbound"
            ' CBool and CInt throw InvalidCastException when the stored text does not convert. If
            ' that happens partway through, the fields read before it already hold their new
            ' values. Boolean text such as "True" or "False" converts back to the value that save
            ' wrote.
            _outbound = CBool(getConfigField("gateway", "", "", ""))
            _port = CInt(getConfigField("port", "", "", ""))
            _server = CStr(getConfigField("server", "", "", ""))
            _domainauth = CBool(getConfigField("domainauth", "", "", ""))
            _useSpecificIp = CBool(getConfigField("UseSpecificIp", "", "", ""))
            _domain = CStr(getConfigField("domain", "", "", ""))
            _useSMTPAuth = CBool(getConfigField("UseSMTPAuth", "", "", ""))
            _methodCram = CBool(getConfigField("methodCram", "", "", ""))
            _methodPlain = CBool(getConfigField("methodPlain", "", "", ""))
            _smtpuser = CStr(getConfigField("smtpuser", "", "", ""))
            _smtppass = CStr(getConfigField("smtppass", "", "", ""))
            _useRemoteProxy = CBool(getConfigField("UseRemoteProxy", "", "", ""))
            _remoteProxyServer = CStr(getConfigField("RemoteProxyServer", "", "", ""))
            _remoteProxyPort = CInt(getConfigField("RemoteProxyPort", "", "", ""))
            _smartUseSMTPAuth = CBool(getConfigField("smartUseSMTPAuth", "", "", ""))
            _method = CInt(getConfigField("method", "", "", ""))
            _smartSMTPUser = CStr(getConfigField("SmartSMTPUser", "", "", ""))
            _smartSMTPPass = CStr(getConfigField("SmartSMTPPass", "", "", ""))
            _allowIPS = CBool(getConfigField("allowIPS", "", "", ""))
            ' VB's "=" treats a Nothing string as equal to "", so a missing value also ends in the
            ' empty array below.
            Dim computers As String = CStr(getConfigField("Allowed_Computers", "", "", ""))
            If computers = "" Then
                _allowed_computers = New String() {}
            Else
                _allowed_computers = computers.Split(";"c)
            End If
            _retryMinutes = CInt(getConfigField("retryMinutes", "", "", ""))
            _retries = CInt(getConfigField("retries", "", "", ""))
            _retryHours = CInt(getConfigField("retryHours", "", "", ""))
            _globaltries = CInt(getConfigField("globaltries", "", "", ""))

            ' Returning the same instance lets a caller create and load the object in one
            ' expression.
            Return Me
        End Function

        ''' <summary>
        ''' The tag names of the root's direct children in Outbound/UserFilterconfig.xml, in document
        ''' order, as cInbound.SMTPServer.getInboundMembers reads the inbound ones.
        ''' </summary>
        Function getOutboundMembers() As ArrayList
            ' Names are added in the order the reader meets them. Duplicate tag names are kept as
            ' separate items.
            Dim membersarray As New ArrayList
            ' getServerpath() must end with a path separator, because the relative file name is
            ' appended directly. The Using block closes the file even when reading throws.
            Using reader As XmlReader = New XmlTextReader(getServerpath() & "Outbound/UserFilterconfig.xml")
                While reader.Read
                    ' Depth 1 selects only the root's children. For <root><a><x/></a><b/></root>,
                    ' the result is {"a", "b"}: the root and the nested x are left out.
                    If (reader.NodeType = XmlNodeType.Element And reader.Depth = 1) Then
                        membersarray.Add(reader.Name)
                    End If
                End While
            End Using
            Return membersarray
        End Function

        ''' <summary>
        ''' Rebuilds the first Outbound element of VisendoMCS.xml from the current property values, so
        ''' load the settings first.
        ''' </summary>
        Sub save()
            ' The whole file is loaded and saved again, so other sections are kept as they were
            ' read.
            Dim document As New XmlDocument()
            document.Load(getServerpath() & "VisendoMCS.xml")
            ' GetElementsByTagName searches the whole document and takes the first match. If there
            ' is no Outbound element, the indexer gives Nothing and the next line throws
            ' NullReferenceException.
            Dim outboundelement As XmlNode = document.GetElementsByTagName("Outbound")(0)
            ' RemoveAll drops every child and attribute of the element. Anything in it that is not
            ' written again below is lost.
            outboundelement.RemoveAll()
            ' The child order follows these calls. Each name must match the key that
            ' getOutboundConfiguration reads, or that value will not be found on the next load.
            Add(outboundelement, "gateway", CStr(Outbound))
            Add(outboundelement, "port", CStr(port))
            Add(outboundelement, "server", server)
            Add(outboundelement, "domainauth", CStr(domainauth))
            Add(outboundelement, "UseSpecificIp", CStr(UseSpecificIp))
            Add(outboundelement, "domain", domain)
            Add(outboundelement, "UseSMTPAuth", CStr(UseSMTPAuth))
            Add(outboundelement, "methodCram", CStr(methodCram))
            Add(outboundelement, "methodPlain", CStr(methodPlain))
            ' The login texts are written exactly as the properties hold them; nothing is changed
            ' here.
            Add(outboundelement, "smtpuser", smtpuser)
            Add(outboundelement, "smtppass", smtppass)
            Add(outboundelement, "UseRemoteProxy", CStr(UseRemoteProxy))
            Add(outboundelement, "RemoteProxyServer", RemoteProxyServer)
            Add(outboundelement, "RemoteProxyPort", CStr(RemoteProxyPort))
            Add(outboundelement, "smartUseSMTPAuth", CStr(smartUseSMTPAuth))
            Add(outboundelement, "method", CStr(method))
            Add(outboundelement, "SmartSMTPUser", SmartSMTPUser)
            Add(outboundelement, "SmartSMTPPass", SmartSMTPPass)
            Add(outboundelement, "allowIPS", CStr(allowIPS))
            ' This is the reverse of the Split in getOutboundConfiguration: {"a", "b"} becomes
            ' "a;b", and an empty array becomes "". An entry that itself contains ";" comes back
            ' as two entries.
            Add(outboundelement, "Allowed_Computers", String.Join(";", Allowed_Computers))
            Add(outboundelement, "retryMinutes", CStr(retryMinutes))
            Add(outboundelement, "retries", CStr(retries))
            Add(outboundelement, "retryHours", CStr(retryHours))
            Add(outboundelement, "globaltries", CStr(globaltries))
            ' The file is written back to the same path it was loaded from.
            document.Save(getServerpath() & "VisendoMCS.xml")
        End Sub

        ''' <summary>
        ''' The element is created by the parent's own document because an XmlNode can only be
        ''' appended to the document that created it. Setting InnerText escapes markup characters,
        ''' so text like "a&lt;b" is stored safely as element text.
        ''' </summary>
        Private Sub Add(ByVal parent As XmlNode, ByVal name As String, ByVal text As String)
            Dim element As XmlElement = parent.OwnerDocument.CreateElement(name)
            element.InnerText = text
            parent.AppendChild(element)
        End Sub
    End Class

End Class
