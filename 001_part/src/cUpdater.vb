Imports System.Net
Imports System.IO
Imports System.Diagnostics
Imports System.Xml


Public Class cUpdater

    ''' <summary>
    ''' Holds the last result of GetDownloadURL and is empty until that method has run.
    ''' </summary>
    Public DownloadURL As String

    ''' <summary>
    ''' The whole response body of DefaultURL is taken as the URL, including any surrounding
    ''' whitespace or line break.
    ''' </summary>
    Public Function GetDownloadURL(ByVal DefaultURL As String) As String
        Dim ReturnURL As String
        Dim s As Stream
        Dim requestURL As Uri = New Uri(DefaultURL)
        Dim request As WebRequest = WebRequest.Create(requestURL)
        Dim response As WebResponse = request.GetResponse()
        s = response.GetResponseStream()
        Dim sr As StreamReader = New StreamReader(s)
        ReturnURL = sr.ReadToEnd()
        DownloadURL = ReturnURL
        Return ReturnURL
    End Function

    ''' <summary>
    ''' Sends the request through the system default proxy, reads the whole text, and hands it to
    ''' PopulateFilesFromUpdatesTXT. The returned list therefore holds only the entries that pass
    ''' that method's filters.
    ''' </summary>
    Public Function getUpdatesList(ByVal updatesTXTURL As String) As UpdateFileList
        Dim UpdateFileList As New UpdateFileList
        Dim s As Stream
        Dim requestURL As Uri = New Uri(updatesTXTURL)
        Dim request As WebRequest = WebRequest.Create(requestURL)
        Dim proxy As WebProxy = WebProxy.GetDefaultProxy()
        request.Proxy = proxy
        Dim response As WebResponse = request.GetResponse()
        s = response.GetResponseStream()
        Dim sr As StreamReader = New StreamReader(s)
        Dim updatesTXT As String = sr.ReadToEnd()
        sr.Close()
        request = Nothing
        response = Nothing
        Return PopulateFilesFromUpdatesTXT(updatesTXT)

    End Function

    Private Function PopulateFilesFromUpdatesTXT(ByVal UpdatesTXT As String) As UpdateFileList

        ' vbNewLine is CR+LF, so text with bare LF line endings stays one line and yields no
        ' entries.
        Dim seperator() As String = New String() {vbNewLine}
        Dim UpdateFileItems() As String = UpdatesTXT.Split(seperator, StringSplitOptions.RemoveEmptyEntries)
        Dim line1 As String
        Dim line2 As String
        Dim line3 As String
        Dim cUpdateFile As UpdateFile
        Dim currentLine As Integer
        Dim returnval As New UpdateFileList
        For currentLine = 0 To UpdateFileItems.Length - 1
            If UpdateFileItems(currentLine).ToLower.StartsWith("title") AndAlso (currentLine + 2 <= UpdateFileItems.Length - 1) Then
                line1 = UpdateFileItems(currentLine)
                line2 = UpdateFileItems(currentLine + 1)
                line3 = UpdateFileItems(currentLine + 2)
                cUpdateFile = New UpdateFile()
                cUpdateFile.Description = line1.Substring(line1.IndexOf("=") + 1)
                cUpdateFile.Version = line2.Substring(line2.IndexOf("=") + 1)
                cUpdateFile.Filename = line3.Substring(line3.IndexOf("=") + 1)
                ' An entry is kept only when its file name stays below the server folder and no
                ' installed copy is at least as new.
                If IsRelativeFileName(cUpdateFile.Filename) AndAlso Not (Me.CheckLocalFile(cUpdateFile)) Then
                    returnval.Add(cUpdateFile)
                End If
            End If
        Next
        Return returnval
    End Function

    ''' <summary>
    ''' Rejects Nothing, names with invalid path characters, and rooted names such as "C:\x" or
    ''' "\x". Also rejects any segment made only of dots that contains "..", such as ".." or " ...
    ''' ". Segments like "a..b" or "." pass.
    ''' </summary>
    Private Function IsRelativeFileName(ByVal name As String) As Boolean
        If name Is Nothing OrElse name.IndexOfAny(Path.GetInvalidPathChars()) >= 0 OrElse Path.IsPathRooted(name) Then
            Return False
        End If
        For Each part As String In name.Split(New Char() {"\"c, "/"c})
            Dim trimmed As String = part.Trim()
            If trimmed.Contains("..") AndAlso trimmed.Trim("."c).Length = 0 Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns True when an installed copy is at least as new as UpdateFile.Version, and False when
    ''' it is older or not found anywhere. The version needs four dot-separated integers; with
    ''' fewer, IndexOf gives -1, Substring gets length -1 and throws.
    ''' </summary>
    Public Function CheckLocalFile(ByVal UpdateFile As UpdateFile) As Boolean
        Dim NewVer As String = UpdateFile.Version
        Dim LocalFilePath As String = Globals.getServerpath & UpdateFile.Filename
        Dim LocalFileVer As FileVersionInfo
        Dim intMajor As Integer = Integer.Parse(NewVer.Substring(0, NewVer.IndexOf(".")))
        NewVer = NewVer.Substring(NewVer.IndexOf(".") + 1)
        Dim intMinor As Integer = Integer.Parse(NewVer.Substring(0, NewVer.IndexOf(".")))
        NewVer = NewVer.Substring(NewVer.IndexOf(".") + 1)
        Dim intBuild As Integer = Integer.Parse(NewVer.Substring(0, NewVer.IndexOf(".")))
        NewVer = NewVer.Substring(NewVer.IndexOf(".") + 1)
        Dim intPrivate As Integer = Integer.Parse(NewVer)
        ' Locations are tried in order: the server folder, its Plugins subfolder, its Clients
        ' subfolder, then the system folder. The first location where the file exists decides the
        ' result.
        If File.Exists(LocalFilePath) Then
            LocalFileVer = FileVersionInfo.GetVersionInfo(LocalFilePath)
            If (LocalFileVer.FileMajorPart < intMajor) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart < intMinor) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart = intMinor AndAlso LocalFileVer.FileBuildPart < intBuild) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart = intMinor AndAlso LocalFileVer.FileBuildPart = intBuild AndAlso LocalFileVer.FilePrivatePart < intPrivate) Then
                Return False
            Else
                Return True
            End If

        ElseIf File.Exists(Globals.getServerpath & "Plugins\" & UpdateFile.Filename) Then
            ' XML files have no file version resource, so the version is read from the
            ' VISENDOMCS/XMLVersion element and split on "." or ",". It needs at least four parts,
            ' or the verArry indexing throws.
            If UpdateFile.Filename.ToLower.EndsWith("xml") Then
                Dim xmldoc As New XmlDocument()
                xmldoc.Load(Globals.getServerpath & "Plugins\" & UpdateFile.Filename)
                Dim sep() As Char = {"."c, ","c}
                Dim verstr As String = xmldoc.SelectSingleNode("VISENDOMCS/XMLVersion").InnerText
                Dim verArry() As String = verstr.Split(sep)
                If Integer.Parse(verArry(0)) < intMajor Then
                    Return False
                ElseIf Integer.Parse(verArry(0)) = intMajor AndAlso Integer.Parse(verArry(1)) < intMinor Then
                    Return False
                ElseIf Integer.Parse(verArry(0)) = intMajor AndAlso Integer.Parse(verArry(1)) = intMinor AndAlso Integer.Parse(verArry(2)) < intBuild Then
                    Return False
                ElseIf Integer.Parse(verArry(0)) = intMajor AndAlso Integer.Parse(verArry(1)) = intMinor AndAlso Integer.Parse(verArry(2)) = intBuild AndAlso Integer.Parse(verArry(3)) < intPrivate Then
                    Return False
                End If
                xmldoc = Nothing
            Else
                LocalFileVer = FileVersionInfo.GetVersionInfo(Globals.getServerpath & "Plugins\" & UpdateFile.Filename)
                If (LocalFileVer.FileMajorPart < intMajor) Then
                    Return False
                ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart < intMinor) Then
                    Return False
                ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart = intMinor AndAlso LocalFileVer.FileBuildPart < intBuild) Then
                    Return False
                ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart = intMinor AndAlso LocalFileVer.FileBuildPart = intBuild AndAlso LocalFileVer.FilePrivatePart < intPrivate) Then
                    Return False
                End If
            End If
            ' Reached when no part of the installed copy is older, so equal versions count as up
            ' to date.
            Return True
        ElseIf File.Exists(Globals.getServerpath & "Clients\" & UpdateFile.Filename) Then
            LocalFileVer = FileVersionInfo.GetVersionInfo(Globals.getServerpath & "Clients\" & UpdateFile.Filename)
            If (LocalFileVer.FileMajorPart < intMajor) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart < intMinor) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart = intMinor AndAlso LocalFileVer.FileBuildPart < intBuild) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart = intMinor AndAlso LocalFileVer.FileBuildPart = intBuild AndAlso LocalFileVer.FilePrivatePart < intPrivate) Then
                Return False
            Else
                Return True
            End If
        ElseIf File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\" & UpdateFile.Filename) Then
            LocalFileVer = FileVersionInfo.GetVersionInfo(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\" & UpdateFile.Filename)
            If (LocalFileVer.FileMajorPart < intMajor) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart < intMinor) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart = intMinor AndAlso LocalFileVer.FileBuildPart < intBuild) Then
                Return False
            ElseIf (LocalFileVer.FileMajorPart = intMajor AndAlso LocalFileVer.FileMinorPart = intMinor AndAlso LocalFileVer.FileBuildPart = intBuild AndAlso LocalFileVer.FilePrivatePart < intPrivate) Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function
End Class

Public Class UpdateFileList
    Inherits ArrayList
    Implements System.Runtime.Serialization.ISerializable

    ''' <summary>
    ''' Downloads in list order and stops at the first file whose download fails twice, because a
    ''' False result from DownloadFile leads to one more call. Files downloaded before that are not
    ''' undone.
    ''' </summary>
    Public Function DownloadFiles() As Boolean
        For Each UpdateFile As UpdateFile In Me
            If Not UpdateFile.DownloadFile AndAlso Not UpdateFile.DownloadFile Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Called by the serialization runtime. It reads back the ArrayList stored by GetObjectData
    ''' under "Arraylist" and fills this list with it.
    ''' </summary>
    Private Sub New(ByVal Info As System.Runtime.Serialization.SerializationInfo, _
                            ByVal Context As System.Runtime.Serialization.StreamingContext)
        Dim tmpList As ArrayList
        Clear()
        With Info
            tmpList = CType(.GetValue("Arraylist", GetType(ArrayList)), ArrayList)
            InsertRange(0, tmpList)
        End With
    End Sub

    Public Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData
        ' Stores the elements under the same key the deserializing constructor reads; the two
        ' names must stay identical.
        info.AddValue("Arraylist", GetRange(0, Count), GetType(ArrayList))
    End Sub

End Class
