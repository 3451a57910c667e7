' Groups four settings editors, each a nested class that mirrors one section of the server
' configuration as plain properties. Each class has a get method that sets the shared Method and
' Command values, fills its fields through getConfigField and returns itself, so one instance is
' both loader and editor. Saving differs by class: Parser, Log and Archiving load the
' configuration XML file under getServerpath, overwrite node values by position and save it back,
' while Network sends its values through setConfigField instead. A get call replaces any property
' edits not yet saved, so callers load first, then edit, then save.
Option Strict On
Imports System.Xml

Public Class cFurtherSettings

    ''' <summary>
    ''' Holds three connection timeouts and twelve header switches; on save each switch goes to its
    ''' own adv_preparsed element.
    ''' </summary>
    Class Parser
        ''' <summary>
        ''' Timeout values are kept exactly as read or assigned, with no range check on load or
        ''' save.
        ''' </summary>
        Private _poptimeout As Integer
        Private _connecttimeout As Integer
        Private _smtptimeout As Integer


        Private _To As Boolean
        Private _Received As Boolean
        Private _XoriginalTo As Boolean
        Private _DeliveredTo As Boolean
        Private _EnvelopeTo As Boolean
        Private _XTo As Boolean
        Private _XRcptTo As Boolean
        Private _XRecipient As Boolean
        Private _XEnvelopeTo As Boolean
        Private _BCC As Boolean
        Private _CC As Boolean
        Private _XLyris As Boolean


        Property PopTimeout() As Integer
            Get
                Return _poptimeout
            End Get
            Set(ByVal value As Integer)
                _poptimeout = value
            End Set
        End Property

        Property ConnectTimeout() As Integer
            Get
                Return _connecttimeout
            End Get
            Set(ByVal value As Integer)
                _connecttimeout = value
            End Set
        End Property

        Property SMTPTimeout() As Integer
            Get
                Return _smtptimeout
            End Get
            Set(ByVal value As Integer)
                _smtptimeout = value
            End Set
        End Property


        Property T0() As Boolean
            Get
                Return _To
            End Get
            Set(ByVal value As Boolean)
                _To = value
            End Set
        End Property

        Property Received() As Boolean
            Get
                Return _Received
            End Get
            Set(ByVal value As Boolean)
                _Received = value
            End Set
        End Property
        Property XOriginalTo() As Boolean
            Get
                Return _XoriginalTo
            End Get
            Set(ByVal value As Boolean)
                _XoriginalTo = value
            End Set
        End Property
        Property DeliveredTo() As Boolean
            Get
                Return _DeliveredTo
            End Get
            Set(ByVal value As Boolean)
                _DeliveredTo = value
            End Set
        End Property
        Property EnvelopeTo() As Boolean
            Get
                Return _EnvelopeTo
            End Get
            Set(ByVal value As Boolean)
                _EnvelopeTo = value
            End Set
        End Property
        Property XTo() As Boolean
            Get
                Return _XTo
            End Get
            Set(ByVal value As Boolean)
                _XTo = value
            End Set
        End Property
        Property XRcptTo() As Boolean
            Get
                Return _XRcptTo
            End Get
            Set(ByVal value As Boolean)
                _XRcptTo = value
            End Set
        End Property
        Property XRecipient() As Boolean
            Get
                Return _XRecipient
            End Get
            Set(ByVal value As Boolean)
                _XRecipient = value
            End Set
        End Property
        Property BCC() As Boolean
            Get
                Return _BCC
            End Get
            Set(ByVal value As Boolean)
                _BCC = value
            End Set
        End Property
        Property CC() As Boolean
            Get
                Return _CC
            End Get
            Set(ByVal value As Boolean)
                _CC = value
            End Set
        End Property

        Property XLyris() As Boolean
            Get
                Return _XLyris
            End Get
            Set(ByVal value As Boolean)
                _XLyris = value
            End Set
        End Property

        Property XEnvelopeTo() As Boolean
            Get
                Return _XEnvelopeTo
            End Get
            Set(ByVal value As Boolean)
                _XEnvelopeTo = value
            End Set
        End Property

        ''' <summary>
        ''' The reads run in two batches under different Command values, timeouts first and header
        ''' flags second, so a new field belongs in the batch whose Command assignment sits above
        ''' it. CInt and CBool convert whatever getConfigField returns: "45" becomes 45 and "True"
        ''' becomes True, while text neither conversion accepts throws InvalidCastException and
        ''' leaves the later fields at their earlier values.
        ''' </summary>
        Function getParserConfiguration() As Parser
            Method = "get"
            Command = "VisendoAntispam.Timeouts"
            _poptimeout = CInt(getConfigField("poptimeout", "", "", ""))
            _connecttimeout = CInt(getConfigField("connecttimeout", "", "", ""))
            _smtptimeout = CInt(getConfigField("smtptimeout", "", "", ""))

            Command = "VisendoAntispam.Preparsed"
            _To = CBool(getConfigField("TO", "", "", ""))
            _Received = CBool(getConfigField("RECEIVED", "", "", ""))
            _XoriginalTo = CBool(getConfigField("x_orignal_to", "", "", ""))
            _DeliveredTo = CBool(getConfigField("delivered_to", "", "", ""))
            _EnvelopeTo = CBool(getConfigField("envelope_to", "", "", ""))
            _XTo = CBool(getConfigField("x_to", "", "", ""))
            _XRcptTo = CBool(getConfigField("x_rcpt_to", "", "", ""))
            _XRecipient = CBool(getConfigField("x_recipient", "", "", ""))
            _XEnvelopeTo = CBool(getConfigField("x_envelope_to", "", "", ""))
            _BCC = CBool(getConfigField("BCC", "", "", ""))
            _CC = CBool(getConfigField("CC", "", "", ""))
            _XLyris = CBool(getConfigField("X_Lyris", "", "", ""))

            ' Returns this same instance, now filled, so the call can be chained onto New
            ' Parser().
            Return Me
        End Function

        ''' <summary>
        ''' Writes the fields into the configuration file by position rather than by name, so the
        ''' file's layout is a precondition: the first Timeouts element must carry its three
        ''' attributes in pop, connect, smtp order, and at least twelve adv_preparsed elements must
        ''' appear in the order written below.
        ''' </summary>
        Sub save()
            Dim document As New XmlDocument()
            document.Load(getServerpath() & "VisendoMCS.xml")

            ' GetElementsByTagName searches the whole document, so only the first Timeouts
            ' element, wherever it sits, is changed; if none exists nodeList(0) is Nothing and the
            ' next line throws NullReferenceException.
            Dim nodeList As XmlNodeList = document.GetElementsByTagName("Timeouts")

            ' CStr on an Integer gives its decimal text, so a timeout of 60 is written as "60".
            nodeList(0).Attributes(0).Value = CStr(_poptimeout)
            nodeList(0).Attributes(1).Value = CStr(_connecttimeout)
            nodeList(0).Attributes(2).Value = CStr(_smtptimeout)

            nodeList = document.GetElementsByTagName("adv_preparsed")

            ' Every flag goes to attribute index 1 of its element and attribute 0 is left
            ' untouched; CStr writes True or False. The order here, with XEnvelopeTo ninth and CC
            ' eleventh, must match the file, not the field declarations.
            nodeList(0).Attributes(1).Value = CStr(_To)
            nodeList(1).Attributes(1).Value = CStr(_Received)
            nodeList(2).Attributes(1).Value = CStr(_XoriginalTo)
            nodeList(3).Attributes(1).Value = CStr(_DeliveredTo)
            nodeList(4).Attributes(1).Value = CStr(_EnvelopeTo)
            nodeList(5).Attributes(1).Value = CStr(_XTo)
            nodeList(6).Attributes(1).Value = CStr(_XRcptTo)
            nodeList(7).Attributes(1).Value = CStr(_XRecipient)
            nodeList(8).Attributes(1).Value = CStr(_XEnvelopeTo)
            nodeList(9).Attributes(1).Value = CStr(_BCC)
            nodeList(10).Attributes(1).Value = CStr(_CC)
            nodeList(11).Attributes(1).Value = CStr(_XLyris)


            ' The file is written only after all edits succeed, so an exception above leaves the
            ' file on disk unchanged.
            document.Save(getServerpath() & "VisendoMCS.xml")

        End Sub
    End Class

    ''' <summary>
    ''' Mirrors the Log section, which carries its own copy of the archiving values that the
    ''' Archiving class keeps in a separate element.
    ''' </summary>
    Class Log
        Private _ShortenLog As Boolean
        Private _Length As Integer
        Private _OldLogFormat As Boolean
        Private _WriteReports As Boolean
        Private _LogLevel As Integer
        Private _UseArchiving As Boolean
        Private _ArchivingKeepDaily As Boolean
        Private _ArchivingPeriod As Integer
        Private _ArchiveFolder As String

        ''' <summary>
        ''' ArchivingDelete is the only Log field that save finds by element name instead of by
        ''' child position.
        ''' </summary>
        Private _ArchivingDelete As Boolean
        Property ArchivingDelete() As Boolean
            Get
                Return _ArchivingDelete
            End Get
            Set(ByVal value As Boolean)
                _ArchivingDelete = value
            End Set
        End Property

        Property ShortenLog() As Boolean
            Get
                Return _ShortenLog
            End Get
            Set(ByVal value As Boolean)
                _ShortenLog = value
            End Set
        End Property
        Property Length() As Integer
            Get
                Return _Length
            End Get
            Set(ByVal value As Integer)
                _Length = value
            End Set
        End Property
        Property OldLogFormat() As Boolean
            Get
                Return _OldLogFormat
            End Get
            Set(ByVal value As Boolean)
                _OldLogFormat = value
            End Set
        End Property
        Property WriteReports() As Boolean
            Get
                Return _WriteReports
            End Get
            Set(ByVal value As Boolean)
                _WriteReports = value
            End Set
        End Property
        Property LogLevel() As Integer
            Get
                Return _LogLevel
            End Get
            Set(ByVal value As Integer)
                _LogLevel = value
            End Set
        End Property

        Property UseArchiving() As Boolean
            Get
                Return _UseArchiving
            End Get
            Set(ByVal value As Boolean)
                _UseArchiving = value
            End Set
        End Property

        Property ArchivingKeepDaily() As Boolean
            Get
                Return _ArchivingKeepDaily
            End Get
            Set(ByVal value As Boolean)
                _ArchivingKeepDaily = value
            End Set
        End Property

        Property ArchivingPeriod() As Integer
            Get
                Return _ArchivingPeriod
            End Get
            Set(ByVal value As Integer)
                _ArchivingPeriod = value
            End Set
        End Property
        Property ArchiveFolder() As String
            Get
                Return _ArchiveFolder
            End Get
            Set(ByVal value As String)
                _ArchiveFolder = value
            End Set
        End Property

        ''' <summary>
        ''' ShortenLog, OldLogFormat and WriteReports are all read with the key "on"; only the
        ''' fourth argument tells the three reads apart, matching the three child elements whose
        ''' first attribute save writes.
        ''' </summary>
        Function getLogConfiguration() As Log

            Method = "get"
            Command = "VisendoAntispam.Log"
            _ShortenLog = CBool(getConfigField("on", "", "", "ShortenLog"))
            _Length = CInt(getConfigField("length", "", "", ""))
            _OldLogFormat = CBool(getConfigField("on", "", "", "OldLogFormat"))
            _WriteReports = CBool(getConfigField("on", "", "", "WriteReports"))
            _LogLevel = CInt(getConfigField("LogLevel", "", "", ""))
            _UseArchiving = CBool(getConfigField("UseArchiving", "", "", ""))
            _ArchivingKeepDaily = CBool(getConfigField("ArchivingKeepDaily", "", "", ""))
            _ArchivingPeriod = CInt(getConfigField("ArchivingPeriod", "", "", ""))
            _ArchiveFolder = CStr(getConfigField("ArchiveFolder", "", "", ""))
            _ArchivingDelete = CBool(getConfigField("ArchivingDelete", "", "", ""))

            Return Me
        End Function

        ''' <summary>
        ''' Child positions encode the layout: child 0 holds ShortenLog and Length as attributes 0
        ''' and 1, children 1 and 2 hold the other two switches as attribute 0, and children 3 to 7
        ''' hold values as inner text. XmlDocument.Load drops insignificant whitespace by default,
        ''' but a comment node placed among those children would shift every later index.
        ''' </summary>
        Sub save()
            Dim document As New XmlDocument()
            document.Load(getServerpath() & "VisendoMCS.xml")

            Dim nodeList As XmlNodeList = document.GetElementsByTagName("Log")

            nodeList(0).ChildNodes(0).Attributes(0).Value = CStr(_ShortenLog)
            nodeList(0).ChildNodes(0).Attributes(1).Value = CStr(_Length)
            nodeList(0).ChildNodes(1).Attributes(0).Value = CStr(_OldLogFormat)
            nodeList(0).ChildNodes(2).Attributes(0).Value = CStr(_WriteReports)
            ' Setting InnerText replaces the element's whole content with one text node, so a
            ' LogLevel of 3 becomes "3".
            nodeList(0).ChildNodes(3).InnerText = CStr(_LogLevel)
            nodeList(0).ChildNodes(4).InnerText = CStr(_UseArchiving)
            nodeList(0).ChildNodes(5).InnerText = CStr(_ArchivingKeepDaily)
            nodeList(0).ChildNodes(6).InnerText = CStr(_ArchivingPeriod)
            ' The folder string is written as held; characters such as & are escaped when the
            ' document is saved.
            nodeList(0).ChildNodes(7).InnerText = _ArchiveFolder
            ' Item(name) returns the first child element called ArchivingDelete, so it may sit
            ' anywhere under Log; if it is absent the result is Nothing and the assignment throws
            ' before the file is saved.
            nodeList(0).Item("ArchivingDelete").InnerText = CStr(_ArchivingDelete)


            document.Save(getServerpath() & "VisendoMCS.xml")
        End Sub
    End Class

    ''' <summary>
    ''' Carries the same archiving values as Log, but reads them under the Archiving command and
    ''' saves them into the first element named Archiving, so editing one class does not change the
    ''' other's copy in the file.
    ''' </summary>
    Class Archiving
        Private _ArchivingDelete As Boolean
        Private _UseArchiving As Boolean
        Private _ArchivingKeepDaily As Boolean
        Private _ArchivingPeriod As Integer
        Private _ArchivingFolder As String


        Property UseArchiving() As Boolean
            Get
                Return _UseArchiving
            End Get
            Set(ByVal value As Boolean)
                _UseArchiving = value
            End Set
        End Property

        Property ArchivingKeepDaily() As Boolean
            Get
                Return _ArchivingKeepDaily
            End Get
            Set(ByVal value As Boolean)
                _ArchivingKeepDaily = value
            End Set
        End Property

        Property Archivingperiod() As Integer
            Get
                Return _ArchivingPeriod
            End Get
            Set(ByVal value As Integer)
                _ArchivingPeriod = value
            End Set
        End Property

        Property ArchivingFolder() As String
            Get
                Return _ArchivingFolder
            End Get
            Set(ByVal value As String)
                _ArchivingFolder = value
            End Set
        End Property

        Property ArchivingDelete() As Boolean
            Get
                Return _ArchivingDelete
            End Get
            Set(ByVal value As Boolean)
                _ArchivingDelete = value
            End Set
        End Property

        ''' <summary>
        ''' ArchivingFolder is read with the key ArchiveFolder, the same key Log uses, even though
        ''' the property name differs.
        ''' </summary>
        Function getArchivingConfiguration() As Archiving
            Method = "get"
            Command = "VisendoAntispam.Archiving"
            _UseArchiving = CBool(getConfigField("UseArchiving", "", "", ""))
            _ArchivingKeepDaily = CBool(getConfigField("ArchivingKeepDaily", "", "", ""))
            _ArchivingPeriod = CInt(getConfigField("ArchivingPeriod", "", "", ""))
            _ArchivingFolder = CStr(getConfigField("ArchiveFolder", "", "", ""))
            _ArchivingDelete = CBool(getConfigField("ArchivingDelete", "", "", ""))
            Return Me
        End Function

        ''' <summary>
        ''' Children 0 to 3 of the first Archiving element take UseArchiving, ArchivingKeepDaily,
        ''' ArchivingPeriod and the folder in that order as inner text, so that order is a
        ''' precondition; ArchivingDelete is found by name.
        ''' </summary>
        Sub save()
            Dim document As New XmlDocument()
            document.Load(getServerpath() & "VisendoMCS.xml")


            Dim nodeList As XmlNodeList = document.GetElementsByTagName("Archiving")


            nodeList(0).ChildNodes(0).InnerText = CStr(_UseArchiving)
            nodeList(0).ChildNodes(1).InnerText = CStr(_ArchivingKeepDaily)
            nodeList(0).ChildNodes(2).InnerText = CStr(_ArchivingPeriod)
            nodeList(0).ChildNodes(3).InnerText = _ArchivingFolder
            nodeList(0).Item("ArchivingDelete").InnerText = CStr(_ArchivingDelete)


            document.Save(getServerpath() & "VisendoMCS.xml")
        End Sub
    End Class

    ''' <summary>
    ''' Reads and writes both go through the config field calls under the General command, so this
    ''' class opens no XML file.
    ''' </summary>
    Class Network
        Private _IP As String
        Private _useAllIP As Boolean
        Private _configPort As Integer
        Private _remotePort As Integer


        Property IP() As String
            Get
                Return _IP
            End Get
            Set(ByVal value As String)
                _IP = value
            End Set
        End Property

        Property UseAllIP() As Boolean
            Get
                Return _useAllIP
            End Get
            Set(ByVal value As Boolean)
                _useAllIP = value
            End Set
        End Property
        Property ConfigPort() As Integer
            Get
                Return _configPort
            End Get
            Set(ByVal value As Integer)
                _configPort = value
            End Set
        End Property
        Property Remoteport() As Integer
            Get
                Return _remotePort
            End Get
            Set(ByVal value As Integer)
                _remotePort = value
            End Set
        End Property

        Function getNetworkConfiguration() As Network
            Method = "get"
            Command = "VisendoAntispam.General"
            _IP = CStr(getConfigField("IP", "", "", ""))
            _useAllIP = CBool(getConfigField("useAllIPs", "", "", ""))
            ' Both ports pass through CInt, so a stored "8080" yields 8080.
            _configPort = CInt(getConfigField("config_port", "", "", ""))
            _remotePort = CInt(getConfigField("remote_port", "", "", ""))
            Return Me
        End Function

        ''' <summary>
        ''' Method switches to "set" before the four calls, and each value is sent as text: the
        ''' Boolean as True or False through CStr, the ports as decimal digits. The keys match the
        ''' ones getNetworkConfiguration reads.
        ''' </summary>
        Sub save()
            Method = "set"
            Command = "VisendoAntispam.General"
            setConfigField("IP", _IP)
            setConfigField("useAllIPs", CStr(_useAllIP))
            setConfigField("config_port", CStr(_configPort))
            setConfigField("remote_port", CStr(_remotePort))
        End Sub
    End Class

End Class
