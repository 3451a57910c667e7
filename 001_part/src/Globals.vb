' Shared helpers find the installed service's folder from the registry, keep the computers XML
' file that lists known servers, clients and the active server, and talk to the settings service
' through one shared settings manager. getConfigField and setConfigField connect to whichever
' server cServer reports as active. They send a request named from the shared Command and Method
' values and read a reply made of member, value, data and array elements. cServer reads or
' rewrites the computers file on every call, so each property read or edit goes to disk. Other
' helpers extract zip entries under a target folder, write empty XML skeleton files, and do
' reversible string and Base64 conversions.
Imports Microsoft.VisualBasic
Imports System.Xml
Imports TalleNix.NetZIP
Imports ValdeFen
Imports System.Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Data
Imports System.Data.SqlClient

Public Class Globals
    ''' <summary>
    ''' One manager instance serves every request: it connects first, then takes any parameter, then
    ''' sends the request.
    ''' </summary>
    Public Shared SettingsManager As New CSettingsManager
    ''' <summary>
    ''' Cache for getServerpath: once it is non-empty it is returned without reading the registry
    ''' again. It is public, so any value assigned to it replaces the lookup.
    ''' </summary>
    Public Shared Serverpath As String
    Private Shared _method As String
    Public Shared Property Method() As String
        Get
            Return _method
        End Get
        Set(ByVal value As String)
            _method = value
        End Set
    End Property
    Private Shared _command As String
    Public Shared Property Command() As String
        Get
            Return _command
        End Get
        Set(ByVal value As String)
            _command = value
        End Set
    End Property

    ''' <summary>
    ''' Built with the parameterless constructor, which writes nothing. Only its ActiveServer and
    ''' activeserverport properties are read, and each read reopens the computers file.
    ''' </summary>
    Private Shared Server As New cServer

    ''' <summary>
    ''' Returns the folder of the service's executable, with a trailing backslash, taken from the
    ''' ImagePath value in the service's registry key.
    ''' </summary>
    Public Shared Function getServerpath() As String
        If Serverpath <> "" Then
            Return Serverpath
        Else
            Try
                Dim rk As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\VisendoMCSService", False)
                Dim path As String
                ' A quoted ImagePath loses its first and last characters. For example, a quoted
                ' C:\Prog\svc.exe becomes C:\Prog\svc.exe, and the cut below then turns it into
                ' C:\Prog\.
                If rk.GetValue("ImagePath").ToString.Contains("""") Then
                    path = rk.GetValue("ImagePath").ToString.Substring(1, rk.GetValue("ImagePath").ToString.Length - 2)

                Else
                    path = rk.GetValue("ImagePath").ToString
                End If
                ' Keeps everything up to and including the last backslash, so callers can append a
                ' file name directly.
                path = path.Substring(0, path.LastIndexOf("\") + 1)

                rk.Close()
                rk = Nothing
                GC.Collect()
                Serverpath = path
                Return path
            Catch
                Return ""
            End Try
        End If
    End Function
    ''' <summary>
    ''' Reverses the string and shifts each character code up by 5. Example: "ab" is read from the
    ''' end, so b (98) becomes g (103) and a (97) becomes f (102), giving "gf".
    ''' </summary>
    Public Shared Function EncodeString(ByVal s As String) As String
        Dim newString As String = ""
        For i As Integer = 0 To s.Length - 1
            newString = newString & Chr(Asc(Mid$(s, Len(s) - i, 1)) + 5)
        Next
        Return newString
    End Function
    ''' <summary>
    ''' Inverse of EncodeString: it reads from the end and shifts each code down by 5, so "gf" gives
    ''' back "ab".
    ''' </summary>
    Public Shared Function DecodeString(ByVal encoded As String) As String
        Dim s As String = encoded
        Dim newString As String = ""
        For i As Integer = 0 To s.Length - 1
            newString = newString & Chr(Asc(Mid$(s, s.Length - i, 1)) - 5)
        Next
        Return newString
    End Function

    ''' <summary>
    ''' Opens the archive and collects the names of all non-directory entries. It then extracts each
    ''' entry whose lowercased name resolves inside targetpath, overwriting existing files.
    ''' </summary>
    Public Shared Function ExtractFiles(ByVal ZipPath As String, ByVal targetpath As String) As Boolean

        Dim exz As New TalleNix.Tool.NetZIP
        Dim arrs As New List(Of String)
        exz.OpenFile(ZipPath)
        For Each fileEntry As DictionaryEntry In exz.FileTable
            Dim filekey As TalleNix.Tool.NetZIP.FileProperty = CType(fileEntry.Value, TalleNix.Tool.NetZIP.FileProperty)

            If filekey.IsDirectory = False Then
                arrs.Add(filekey.GetName)
            End If
        Next
        Dim zielpfad As String = targetpath
        For i As Integer = 0 To arrs.Count - 1
            Dim temp As String = arrs(i)
            ' The lowercased name is used for both the check and the extraction, so the file
            ' extracted is the one that was checked. Entries that fail the check are skipped
            ' without notice.
            If IsInsideFolder(zielpfad, temp.ToLower) Then
                exz.ExtractFile(temp.ToLower, zielpfad, True)
            End If
        Next
    End Function

    ''' <summary>
    ''' Resolves entryName against folder and accepts it only if the full path still starts with the
    ''' folder path.
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal folder As String, ByVal entryName As String) As Boolean
        Try
            Dim basePath As String
            If folder = "" Then
                basePath = Path.GetFullPath(".")
            Else
                basePath = Path.GetFullPath(folder)
            End If
            ' The trailing separator keeps a sibling such as C:\target2 from passing as inside
            ' C:\target.
            If Not basePath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                basePath = basePath & Path.DirectorySeparatorChar
            End If
            ' GetFullPath collapses .. segments, so an entry like ..\x resolves above basePath and
            ' is rejected. An empty folder means the current directory.
            Dim fullPath As String = Path.GetFullPath(Path.Combine(basePath, entryName))
            Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the computers file with an empty skeleton: one Computers placeholder without
    ''' attributes, an empty Clients element and an empty ActiveServer element. cServer.saveServer
    ''' removes that placeholder when it adds a server.
    ''' </summary>
    Public Shared Sub CreateComputersXML()
        Dim xdoc As New XmlDocument
        xdoc.LoadXml("<VMCS><Computers/><Clients/><ActiveServer/></VMCS>")
        xdoc.Save(getServerpath() & "VisendoMCSComputers.XML")
    End Sub

    ''' <summary>
    ''' Writes an empty statistics skeleton with inbound and outbound user lists into the Reports
    ''' subfolder of the service folder, replacing any existing file.
    ''' </summary>
    Public Shared Sub CreateStatistikXML()
        Dim xdoc As New XmlDocument
        xdoc.LoadXml("<users><inboundusers/><outboundusers/></users>")
        xdoc.Save(getServerpath() & "Reports\VisendoAntispamStatistic.xml")
    End Sub
    ''' <summary>
    ''' Turns the text into UTF-8 bytes and then into Base64. DecodeBase64 reverses this and throws
    ''' a FormatException on text that is not valid Base64.
    ''' </summary>
    Public Shared Function EncodeBase64(ByVal input As String) As String
        Dim byt As Byte() = System.Text.Encoding.UTF8.GetBytes(input)
        Return Convert.ToBase64String(byt)
    End Function
    Public Shared Function DecodeBase64(ByVal input As String) As String
        Dim byt As Byte() = Convert.FromBase64String(input)
        Return System.Text.Encoding.UTF8.GetString(byt)
    End Function
    ''' <summary>
    ''' Each call reads the computers file twice, once for the active host name and once for its
    ''' port. With no active entry these are an empty string and 0.
    ''' </summary>
    Private Shared Sub connectService()
        SettingsManager.Connect(Globals.Server.ActiveServer, Globals.Server.activeserverport)
    End Sub
    Private Shared Sub disconnectService()
        SettingsManager.Disconnect()
    End Sub

    ''' <summary>
    ''' With a name, returns the text of the first member whose name matches without regard to case,
    ''' or Nothing. Without a name, returns an OrderedDictionary built from two-element arrays in
    ''' the reply. When either paramname or paramvalue is given, the pair is sent as a request
    ''' parameter.
    ''' </summary>
    Public Shared Function getConfigField(ByVal name As String, Optional ByVal paramname As String = "", Optional ByVal paramvalue As String = "", Optional ByVal parentOfOn As String = "") As Object


        ' Command names the section and is sent in the method name. Both are Shared, so every
        ' request in the application sees the same values.
        If Globals.Command = "" Or Globals.Method = "" Then
            Return Nothing
        End If

        Dim xDoc As New XmlDocument
        connectService()
        If paramname <> "" Or paramvalue <> "" Then
            SettingsManager.AddRequestParameter(paramname, paramvalue, 1)

        End If

        ' The request name is Command and Method joined by a dot. For example, a Command of Filter
        ' and a Method of get give Filter.get.
        xDoc = SettingsManager.SendRequest(Globals.Command & "." & Globals.Method)

        If name <> "" Then
            ' Each member is expected to hold a name element first and a value element second.
            Dim structs As XmlNodeList = xDoc.GetElementsByTagName("member")
            disconnectService()
            For Each xNode As XmlNode In structs
                If xNode.ChildNodes.Count > 0 Then
                    ' Expects the name element to hold its text directly, with no wrapper element.
                    If xNode.ChildNodes(0).ChildNodes(0).Value.ToLower = name.ToLower Then
                        If xNode.ChildNodes(1).ChildNodes.Count > 0 Then

                            ' For on and email, the same member name can appear in several
                            ' structs. parentOfOn picks the one whose enclosing element's first
                            ' child has matching text, and members under other parents are passed
                            ' over.
                            If (name.ToLower = "on" Or name.ToLower = "email") AndAlso parentOfOn <> "" Then
                                If xNode.ParentNode.ParentNode.ParentNode.ChildNodes(0).InnerText = parentOfOn Then
                                    If xNode.ChildNodes(1).ChildNodes(0).Value = "" Then
                                        Return xNode.ChildNodes(1).ChildNodes(0).ChildNodes(0).Value
                                    Else
                                        Return xNode.ChildNodes(1).ChildNodes(0).Value
                                    End If
                                End If
                            Else
                                ' An element such as a typed wrapper has no Value, and VB treats
                                ' that as equal to an empty string. In that case the text inside
                                ' the wrapper is returned; otherwise the bare text under value is
                                ' returned.
                                If xNode.ChildNodes(1).ChildNodes(0).Value = "" Then
                                    Return xNode.ChildNodes(1).ChildNodes(0).ChildNodes(0).Value
                                Else
                                    Return xNode.ChildNodes(1).ChildNodes(0).Value
                                End If
                            End If

                        End If
                    End If
                End If
            Next
        Else

            Dim h As New System.Collections.Specialized.OrderedDictionary
            ' Only value nodes that sit directly inside a data element and themselves hold an
            ' array are used. Example:
            ' <value><array><data><value>port</value><value><int>25</int></value></data></array></value>
            ' adds the key port with the value 25.
            For Each xNode As XmlNode In xDoc.GetElementsByTagName("value")

                If xNode.ParentNode.Name.ToLower = "data" Then
                    If xNode.ChildNodes(0).Name.ToLower = "array" Then
                        ' The key must be bare text in the first inner value. A typed wrapper
                        ' there gives a key of Nothing.
                        Dim key As Object = xNode.ChildNodes(0).ChildNodes(0).ChildNodes(0).ChildNodes(0).Value
                        Dim value As Object
                        If xNode.ChildNodes(0).ChildNodes(0).ChildNodes(1).ChildNodes(0).Value = "" Then
                            value = xNode.ChildNodes(0).ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).Value
                        Else
                            value = xNode.ChildNodes(0).ChildNodes(0).ChildNodes(1).ChildNodes(0).Value
                        End If
                        ' Add throws if two array entries share a key; entries keep the answer's order.
                        h.Add(key, value)
                    End If
                End If

            Next
            Return h
        End If
        ' Reached when a name is given but no member matches it.
        Return Nothing
    End Function
    ''' <summary>
    ''' Sends name and value as one parameter and ignores the reply. True therefore means only that
    ''' the request was sent, not that the setting was accepted.
    ''' </summary>
    Public Shared Function setConfigField(ByVal name As String, ByVal value As String) As Boolean

        If Globals.Command = "" Or Globals.Method = "" Then
            Return False
        End If
        connectService()
        SettingsManager.AddRequestParameter(name, value, 1)

        SettingsManager.SendRequest(Globals.Command & "." & Globals.Method)
        disconnectService()
        Return True
    End Function
End Class

''' <summary>
''' Reads and edits Computers entries in the computers file. Each entry is expected to carry its
''' attributes in the order name, port and optionally active, and the readers find them by position,
''' not by name.
''' </summary>
Public Class cServer

    Private _activeserverport As Integer
    Public ReadOnly Property activeserverport() As Integer
        Get
            ' The file is opened on every read and closed on both return paths, so the result
            ' reflects what is on disk at that moment.
            Dim Reader As XmlTextReader = New XmlTextReader(Globals.getServerpath() & "VisendoMCSComputers.XML")
            Reader.XmlResolver = Nothing

            With Reader
                Do While .Read()
                    ' Check if it´s an element ("Computers").
                    If .NodeType = XmlNodeType.Element Then
                        ' The attribute count check skips the empty placeholder Computers element.
                        If .Name = "Computers" Then
                            ' Does it have any attributes?
                            If .AttributeCount <> 0 Then
                                ' Select "name" attribute for computername.
                                .MoveToFirstAttribute()

                                ' Select "port" for portnumber.
                                .MoveToNextAttribute()
                                _activeserverport = CInt(.ReadContentAsString)

                                ' Check if it active
                                .MoveToNextAttribute()
                                ' Returns the port of the first entry whose third attribute reads
                                ' true in any letter case; setActiveServer writes it as True. With
                                ' no active entry the result is 0.
                                If .ReadContentAsString.ToLower = "true" Then
                                    Reader.Close()
                                    Return _activeserverport
                                End If
                            End If
                        End If

                    End If
                Loop
            End With
            Reader.Close()
            Return 0
        End Get
    End Property


    Private _ActiveServer As String
    Public ReadOnly Property ActiveServer() As String
        Get
            Dim Reader As XmlTextReader = New XmlTextReader(Globals.getServerpath() & "VisendoMCSComputers.XML")
            Reader.XmlResolver = Nothing

            With Reader
                Do While .Read()
                    ' Check if it´s an element ("Computers").
                    If .NodeType = XmlNodeType.Element Then
                        If .Name = "Computers" Then
                            ' Does it have any attributes?
                            If .AttributeCount <> 0 Then
                                ' Select "name" attribute for computername.
                                .MoveToFirstAttribute()
                                ' The name is stored for every entry visited but returned only
                                ' once that entry's active flag is true; otherwise the result is
                                ' an empty string.
                                _ActiveServer = .ReadContentAsString

                                ' Select "port" for portnumber.
                                .MoveToNextAttribute()

                                ' Check if it active
                                .MoveToNextAttribute()

                                If .ReadContentAsString.ToLower = "true" Then
                                    Reader.Close()
                                    Return _ActiveServer
                                End If
                            End If
                        End If

                    End If
                Loop
            End With
            Reader.Close()
            Return ""
        End Get

    End Property

    Private _User As String
    Public Property User() As String
        Get
            Return _User
        End Get
        Set(ByVal value As String)
            _User = Value
        End Set
    End Property
    Private _Server As String
    Public Property Server() As String
        Get
            Return _Server
        End Get
        Set(ByVal value As String)
            _Server = Value
        End Set
    End Property
    Private _Port As String
    ''' <summary>
    ''' The port is kept as text and converted back with CInt on each read.
    ''' </summary>
    Public Property Port() As Integer
        Get
            Return CInt(_Port)
        End Get
        Set(ByVal value As Integer)
            _Port = Value
        End Set
    End Property
    Private _Status As String
    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = Value
        End Set
    End Property

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Creating a cServer with a name and port appends that server to the computers file at once.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal port As Integer)
        saveServer(name, port)
    End Sub
    ''' <summary>
    ''' Appends a Computers entry with a name and port but no active attribute; duplicates are not
    ''' checked.
    ''' </summary>
    Public Sub saveServer(ByVal name As String, ByVal port As Integer)
        Dim xName As XmlNode
        Dim xDoc As New XmlDocument()
        xDoc.XmlResolver = Nothing
        xDoc.Load(Globals.getServerpath & "VisendoMCSComputers.XML")
        Dim xNodeList As List(Of XmlNode) = New List(Of XmlNode)

        ' GetElementsByTagName returns a live list, so once the placeholders are removed below it
        ' holds only real entries.
        Dim xSel As XmlNodeList = xDoc.GetElementsByTagName("Computers")

        For Each xNode As XmlNode In xSel
            If xNode.Attributes.Count = 0 Then
                xNodeList.Add(xNode)
            End If
        Next
        ' Removal works on the document's first child, which is the root for files written by
        ' CreateComputersXML because they have no XML declaration.
        For Each xnode As XmlNode In xNodeList
            xDoc.ChildNodes.Item(0).RemoveChild(xnode)
        Next
        ' On a fresh skeleton the list is empty after removal, so Item(-1) returns Nothing.
        ' InsertAfter with Nothing then places the new entry first under the root, ahead of
        ' Clients.
        Dim xLast As XmlNode = xSel.Item(xSel.Count - 1)
        Dim xbevor As XmlNode = xDoc.CreateNode(XmlNodeType.Element, "Computers", Nothing)
        xName = xDoc.CreateAttribute("name")

        xName.Value = name
        Dim xPort As XmlNode = xDoc.CreateAttribute("port")
        xPort.Value = port
        xbevor.Attributes.Append(xName)
        xbevor.Attributes.Append(xPort)

        xDoc.ChildNodes.Item(0).InsertAfter(xbevor, xLast)
        xDoc.Save(Globals.getServerpath & "VisendoMCSComputers.XML")

    End Sub

    ''' <summary>
    ''' Removes every entry with this name and port and restores an empty placeholder if none are
    ''' left. It also clears the ActiveServer element when the deleted pair was the active one.
    ''' </summary>
    Public Sub DeleteServer(ByVal name As String, ByVal port As Integer)
        Dim xDoc As New XmlDocument()
        xDoc.XmlResolver = Nothing
        xDoc.Load(Globals.getServerpath & "VisendoMCSComputers.XML")

        Dim xSel As XmlNodeList = xDoc.GetElementsByTagName("Computers")
        Dim xNodeList As List(Of XmlNode) = New List(Of XmlNode)
        For Each xNode As XmlNode In xSel
            If xNode.Attributes.Item(0).Value = name AndAlso xNode.Attributes.Item(1).Value = port Then
                xNodeList.Add(xNode)
            End If
        Next
        For Each xnode As XmlNode In xNodeList
            xDoc.ChildNodes.Item(0).RemoveChild(xnode)
        Next
        If xDoc.GetElementsByTagName("Computers").Count = 0 Then
            Dim xSelect As XmlNodeList = xDoc.GetElementsByTagName("Clients")
            Dim xClients As XmlNode = xSelect.Item(0)
            Dim xNew As XmlNode = xDoc.CreateNode(XmlNodeType.Element, "Computers", Nothing)
            ' The placeholder goes before Clients to keep the skeleton's order.
            xDoc.ChildNodes(0).InsertBefore(xNew, xClients)
        End If

        ' ActiveServer and activeserverport read the file on disk, which is not saved yet. They
        ' therefore still describe the active entry as it was before this deletion.
        If name = ActiveServer AndAlso port = activeserverport Then
            Dim xActive As XmlNodeList = xDoc.GetElementsByTagName("ActiveServer")
            ' RemoveAll clears both the children and the attributes of the ActiveServer element.
            xActive.Item(0).RemoveAll()
        End If
        xDoc.Save(Globals.getServerpath & "VisendoMCSComputers.XML")
    End Sub

    ''' <summary>
    ''' Sets active to True on each entry that matches the name, ignoring case, and the port, and to
    ''' False on every other entry. Entries with only two attributes get a new active attribute.
    ''' </summary>
    Public Sub setActiveServer(ByVal Servername As String, ByVal Serverport As Integer)
        Dim x As New XmlDocument()
        x.XmlResolver = Nothing
        x.Load(Globals.getServerpath & "VisendoMCSComputers.XML")
        Dim xSelect As XmlNodeList = x.GetElementsByTagName("Computers")
        For Each xNode As XmlNode In xSelect

            If xNode.Attributes.Item(0).Value.ToLower = Servername.ToLower AndAlso xNode.Attributes.Item(1).Value = Serverport Then
                If xNode.Attributes.Count >= 3 Then
                    ' Assigning a Boolean to the string Value stores True or False, which the
                    ' readers compare after lowercasing.
                    xNode.Attributes.Item(2).Value = True
                Else
                    Dim xAttr As XmlAttribute = x.CreateAttribute("active")
                    xNode.Attributes.Append(xAttr).Value = True
                End If
            Else
                If xNode.Attributes.Count >= 3 Then
                    xNode.Attributes.Item(2).Value = False
                Else
                    Dim xAttr As XmlAttribute = x.CreateAttribute("active")
                    xNode.Attributes.Append(xAttr).Value = False
                End If
            End If
        Next
        x.Save(Globals.getServerpath & "VisendoMCSComputers.XML")
    End Sub

    ''' <summary>
    ''' Replaces only the first entry that matches oldname (case-sensitive) and oldport with a new
    ''' element holding just a name and port. Any active attribute is dropped, so ActiveServer no
    ''' longer finds a renamed active server until setActiveServer runs again. The file is saved
    ''' only when a match exists.
    ''' </summary>
    Public Sub UpdateServer(ByVal oldname As String, ByVal oldport As Integer, ByVal newname As String, ByVal newport As Integer)
        Dim x As New XmlDocument()
        x.XmlResolver = Nothing
        x.Load(Globals.getServerpath & "VisendoMCSComputers.XML")
        Dim xSelect As XmlNodeList = x.GetElementsByTagName("Computers")
        For Each xNode As XmlNode In xSelect
            If xNode.Attributes.Item(0).Value = oldname AndAlso xNode.Attributes.Item(1).Value = oldport Then
                Dim xNew As XmlNode
                xNew = x.CreateNode(XmlNodeType.Element, "Computers", Nothing)
                Dim xName As XmlAttribute = x.CreateAttribute("name")
                xName.Value = newname
                Dim xPort As XmlAttribute = x.CreateAttribute("port")
                xPort.Value = newport
                xNew.Attributes.Append(xName)
                xNew.Attributes.Append(xPort)
                x.ChildNodes(0).ReplaceChild(xNew, xNode)


                x.Save(Globals.getServerpath & "VisendoMCSComputers.XML")
                Exit For
            End If
        Next
    End Sub


End Class
