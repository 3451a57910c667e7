Imports System.Net

Public Class UpdateFile
    ''' <summary>
    ''' Backing fields for the three properties at the end of the class; the constructor that takes
    ''' arguments sets all three.
    ''' </summary>
    Private _version As String
    Private _description As String
    Private _filename As String

    ''' <summary>
    ''' Starts non-empty, so GetDownloadURL returns this value without a request unless it is first
    ''' cleared to an empty string. The transfer methods use the folder part of it as the base
    ''' address for each file.
    ''' </summary>
    Public DownloadURL As String = "http://updates.example/dwnld/updates/VisendoAntiSpam/Enterprise/german/updates.txt"

    ''' <summary>
    ''' Carries the request from BeginDownloadFile to EndDownloadFile, so one instance can track
    ''' only one asynchronous download at a time; a second Begin replaces the first request.
    ''' </summary>
    Private objWebRequest As WebRequest


    ''' <summary>
    ''' Returns the cached DownloadURL when it is set. Only when it is empty does it fetch
    ''' DefaultURL and take the whole response body, including any trailing newline, as the new
    ''' address. It caches that address so later calls make no request.
    ''' </summary>
    Public Function GetDownloadURL(ByVal DefaultURL As String) As String
        If DownloadURL <> "" Then
            Return DownloadURL
        Else
            Dim URI As New System.Uri(DefaultURL)
            Dim objRequest As WebRequest = WebRequest.Create(URI)
            Dim objResponse As WebResponse = objRequest.GetResponse
            Dim Str As IO.Stream = objResponse.GetResponseStream ' Open the stream using a StreamReader for easy access.
            Dim rs As New IO.StreamReader(Str)
            Dim sURL As String = rs.ReadToEnd() ' Read the content.
            DownloadURL = sURL
            Return sURL
        End If

    End Function

    Sub New()
        ' The field initializer has already run when this body executes, so DownloadURL is
        ' non-empty and GetDownloadURL returns it unchanged without contacting the argument
        ' address.
        DownloadURL = GetDownloadURL("http://updates.example/dwnld/updates/VisendoAntiSpam/Enterprise/german/updates.txt")
    End Sub

    ''' <summary>
    ''' Filename alone decides the request address, the target folder and the service handling in
    ''' every transfer method.
    ''' </summary>
    Sub New(ByVal Filename As String, ByVal Description As String, ByVal Version As String)
        _filename = Filename
        _version = Version
        _description = Description
        ' As in the other constructor, this returns the value already in DownloadURL.
        DownloadURL = GetDownloadURL("http://updates.example/dwnld/updates/german/updates.txt")
    End Sub

    Public Sub EndResponse()
    End Sub
    ''' <summary>
    ''' Downloads Filename synchronously and writes it under the server path. Any existing copy is
    ''' kept as .old first. The service is stopped around the write when the file is its executable.
    ''' The method returns True when it finishes, and any failure surfaces as an exception instead.
    ''' </summary>
    Public Function DownloadFile() As Boolean

        Dim objFilelist As New UpdateFileList
        ' Cuts from the last slash to the end, leaving the folder: for "a/b/list.txt", LastIndexOf
        ' gives 3 and Length is 12, so Remove(3, 9) leaves "a/b". An address with no slash gives
        ' -1 and Remove throws.
        Dim strUpdateURL As String = DownloadURL.Remove(DownloadURL.LastIndexOf("/"), DownloadURL.Length - DownloadURL.LastIndexOf("/"))
        Dim uri As New Uri(strUpdateURL + "/" + Filename)
        Dim request As WebRequest = WebRequest.Create(uri)
        ' WebRequest.Timeout is in milliseconds, so 1000000 allows about 16.7 minutes for
        ' GetResponse.
        request.Timeout = 1000000
        Dim response As WebResponse
        Dim responseStream As IO.Stream
        ' Each of the three pauses adds 250 ms, so every call waits at least 750 ms beyond the
        ' transfer itself.
        Threading.Thread.Sleep(250)
        response = request.GetResponse
        Threading.Thread.Sleep(250)
        responseStream = response.GetResponseStream
        Threading.Thread.Sleep(250)

        Dim writeStream As IO.BinaryWriter
        Dim fs As IO.FileStream
        Dim FileFullName As String
        ' The tests run on the lowercased name and the first match wins. A name containing
        ' "filter" goes to Plugins even if it also contains "client". Because "ox" matches
        ' anywhere, a name like "box.dll" lands in Clients. Each target folder is created on
        ' demand.
        If Filename.ToLower.Contains("filter") Then
            If Not IO.Directory.Exists(Globals.getServerpath & "Plugins") Then
                IO.Directory.CreateDirectory(Globals.getServerpath & "Plugins")
            End If
            ' The path is joined by plain concatenation, so getServerpath must already end with a
            ' backslash for the file to land inside that folder.
            FileFullName = Globals.getServerpath & "Plugins\" + Filename
        ElseIf Filename.ToLower.Contains("client") Or Filename.ToLower.Contains("ox") Then
            If Not IO.Directory.Exists(Globals.getServerpath & "Clients") Then
                IO.Directory.CreateDirectory(Globals.getServerpath & "Clients")
            End If
            FileFullName = Globals.getServerpath & "Clients\" + Filename
        Else
            FileFullName = Globals.getServerpath & Filename
        End If

        Dim ServiceStopped As Boolean = False

        ' Only this one executable name triggers service handling. The service is stopped only if
        ' it is running, and ServiceStopped records that so the restart below happens only in that
        ' case. WaitForStatus has no timeout and blocks until the state is reached.
        If Filename.ToLower = "visendomcs.exe" Then
            Dim objservice As New ServiceProcess.ServiceController("VisendoMCSService")
            If objservice.Status = ServiceProcess.ServiceControllerStatus.Running Then
                ServiceStopped = True
                objservice.Stop()
                objservice.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
            End If
        End If

        ' Any earlier .old is deleted first because File.Copy without overwrite throws when the
        ' target exists. The current file is then removed, and FileMode.Create writes the new one
        ' from empty.
        If IO.File.Exists(FileFullName) Then
            If IO.File.Exists(FileFullName & ".old") Then
                IO.File.Delete(FileFullName & ".old")
            End If
            IO.File.Copy(FileFullName, FileFullName & ".old")
            IO.File.Delete(FileFullName)
        End If

        fs = New IO.FileStream(FileFullName, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
        Dim readStream As New System.IO.BinaryReader(responseStream)

        writeStream = New IO.BinaryWriter(fs)
        ' Reads exactly ContentLength bytes one at a time; a length of 3 runs the counter through
        ' 0, 1 and 2. A length of -1 gives the range 0 To -2, so the loop is skipped.
        For counter As Integer = 0 To response.ContentLength - 1 Step 1
            writeStream.Write(readStream.ReadByte)
        Next
        ' A chunked response has no Content-Length (-1): it is read to its end.
        If response.ContentLength = -1 Then readStream.BaseStream.CopyTo(writeStream.BaseStream)
        ' Closing the reader also closes the response stream. Closing the writer flushes and
        ' closes the file, so it is complete on disk before the service is started again.
        readStream.Close()
        writeStream.Flush()
        writeStream.Close()

        ' Restarts only a service that this call stopped, then blocks until it reports Running.
        If Filename.ToLower = "visendomcs.exe" And ServiceStopped = True Then
            Dim objservice As New ServiceProcess.ServiceController("VisendoMCSService")
            objservice.Start()
            objservice.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running)
        End If


        Return True
    End Function
    ''' <summary>
    ''' Installs Filename by copying it from a folder under the system temp path rather than from
    ''' the network, so that file must already exist there or File.Copy throws. It uses the same
    ''' folder creation, backup and service steps as DownloadFile. Having no declared type, it hands
    ''' True back as an Object.
    ''' </summary>
    Public Function GetFileFromZip()
        Dim objFilelist As New UpdateFileList
        Dim strUpdateURL As String = DownloadURL.Remove(DownloadURL.LastIndexOf("/"), DownloadURL.Length - DownloadURL.LastIndexOf("/"))
        Dim UpdateURI As New Uri(strUpdateURL + "/" + Filename)

        Dim FileFullName As String
        If Filename.ToLower.Contains("filter") Then
            If Not IO.Directory.Exists(Globals.getServerpath & "Plugins") Then
                IO.Directory.CreateDirectory(Globals.getServerpath & "Plugins")
            End If
            FileFullName = Globals.getServerpath & "Plugins\" + Filename
        ElseIf Filename.ToLower.Contains("client") Or Filename.ToLower.Contains("ox") Then
            If Not IO.Directory.Exists(Globals.getServerpath & "Clients") Then
                IO.Directory.CreateDirectory(Globals.getServerpath & "Clients")
            End If
            FileFullName = Globals.getServerpath & "Clients\" + Filename
        Else
            FileFullName = Globals.getServerpath & Filename
        End If

        Dim ServiceStopped As Boolean = False

        If Filename.ToLower = "visendomcs.exe" Then
            Dim objservice As New ServiceProcess.ServiceController("VisendoMCSService")
            If objservice.Status = ServiceProcess.ServiceControllerStatus.Running Then
                ServiceStopped = True
                objservice.Stop()
                objservice.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
            End If
        End If

        If IO.File.Exists(FileFullName) Then
            If IO.File.Exists(FileFullName & ".old") Then
                IO.File.Delete(FileFullName & ".old")
            End If
            IO.File.Copy(FileFullName, FileFullName & ".old")
            IO.File.Delete(FileFullName)
        End If

        ' The copy passes overwrite True, although the backup step has already removed any
        ' existing target.
        If Filename.ToLower.Contains("filter") Then
            IO.File.Copy(IO.Path.GetTempPath & "Visendo\" & Filename, Globals.getServerpath & "Plugins\" & Filename, True)
        ElseIf Filename.ToLower.Contains("ox") Then
            IO.File.Copy(IO.Path.GetTempPath & "Visendo\" & Filename, Globals.getServerpath & "Clients\" & Filename, True)
        Else
            IO.File.Copy(IO.Path.GetTempPath & "Visendo\" & Filename, Globals.getServerpath & Filename, True)
        End If


        If Filename.ToLower = "visendomcs.exe" And ServiceStopped = True Then
            Dim objservice As New ServiceProcess.ServiceController("VisendoMCSService")
            objservice.Start()
            objservice.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running)
        End If


        Return True

    End Function
    ''' <summary>
    ''' Only builds the same file address as DownloadFile and starts the request, keeping it in
    ''' objWebRequest; the callback and state go straight to BeginGetResponse.
    ''' </summary>
    Public Function BeginDownloadFile(ByVal sender As Object, ByVal e As System.EventArgs, ByVal cb As System.AsyncCallback, ByVal state As Object) As IAsyncResult
        Dim objFilelist As New UpdateFileList
        Dim strUpdateURL As String = DownloadURL.Remove(DownloadURL.LastIndexOf("/"), DownloadURL.Length - DownloadURL.LastIndexOf("/"))

        Dim uri As New Uri(strUpdateURL + "/" + Filename)
        objWebRequest = WebRequest.Create(uri)
        Return objWebRequest.BeginGetResponse(cb, state)
    End Function
    ''' <summary>
    ''' Needs the IAsyncResult from BeginDownloadFile on this same instance, since it completes the
    ''' request held in objWebRequest. It then saves the body with the same routing, backup and
    ''' service steps as DownloadFile. It sets no request timeout and returns no result.
    ''' </summary>
    Public Sub EndDownloadFile(ByVal ar As IAsyncResult)
        Dim writeStream As IO.BinaryWriter
        Dim response As WebResponse = objWebRequest.EndGetResponse(ar)

        Dim responseStream As IO.Stream = response.GetResponseStream()
        Threading.Thread.Sleep(250)

        Dim fs As IO.FileStream
        Dim FileFullName As String
        If Filename.ToLower.Contains("filter") Then
            If Not IO.Directory.Exists(Globals.getServerpath & "plugins") Then
                IO.Directory.CreateDirectory(Globals.getServerpath & "plugins")
            End If
            FileFullName = Globals.getServerpath & "plugins\" + Filename
        ElseIf Filename.ToLower.Contains("client") Or Filename.ToLower.Contains("ox") Then
            If Not IO.Directory.Exists(Globals.getServerpath & "clients") Then
                IO.Directory.CreateDirectory(Globals.getServerpath & "clients")
            End If
            FileFullName = Globals.getServerpath & "clients\" + Filename
        Else
            FileFullName = Globals.getServerpath & Filename
        End If


        Dim ServiceStopped As Boolean = False

        If Filename.ToLower = "visendomcs.exe" Then
            Dim objservice As New ServiceProcess.ServiceController("VisendoMCSService")
            If objservice.Status = ServiceProcess.ServiceControllerStatus.Running Then
                ServiceStopped = True
                objservice.Stop()
                objservice.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
            End If
        End If

        If IO.File.Exists(FileFullName) Then
            If IO.File.Exists(FileFullName & ".old") Then
                IO.File.Delete(FileFullName & ".old")
            End If
            IO.File.Copy(FileFullName, FileFullName & ".old")
            IO.File.Delete(FileFullName)

        End If
        fs = New System.IO.FileStream(FileFullName, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)

        Dim readStream As New System.IO.BinaryReader(responseStream)
        writeStream = New System.IO.BinaryWriter(fs)
        ' The Long counter covers the full range of ContentLength.
        For counter As Long = 0 To response.ContentLength - 1 Step 1
            writeStream.Write(readStream.ReadByte)
        Next
        ' A chunked response has no Content-Length (-1): it is read to its end.
        If response.ContentLength = -1 Then readStream.BaseStream.CopyTo(writeStream.BaseStream)

        readStream.Close()
        writeStream.Flush()
        writeStream.Close()

        If Filename.ToLower = "visendomcs.exe" And ServiceStopped = True Then
            Dim objservice As New ServiceProcess.ServiceController("VisendoMCSService")
            objservice.Start()
            objservice.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running)
        End If

    End Sub


    ''' <summary>
    ''' Must be set before any transfer method runs, because each of them calls ToLower on it.
    ''' </summary>
    Property Filename() As String
        Get
            Return _filename
        End Get
        Set(ByVal value As String)
            _filename = value
        End Set
    End Property

    Property Version() As String
        Get
            Return _version
        End Get
        Set(ByVal value As String)
            _version = value
        End Set
    End Property

    Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property
End Class
