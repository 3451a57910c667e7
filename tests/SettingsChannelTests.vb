Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading.Tasks

''' <summary>
''' Each test plays the service itself. It binds a port, writes a computers file that names that
''' port, and points Globals at that folder. It then answers the client's single POST from a
''' background task and checks both the value the client returned and the request it sent.
''' </summary>
Public Class SettingsChannelTests

    ' Listens on a free port of 127.0.0.1 (9100-9199) and writes the service folder whose computers
    ' file makes that port the active server.
    Private Shared Function Listen(ByRef dir As String) As TcpListener
        ' A port already in use makes Start throw a SocketException, so the loop tries the next
        ' one; if all 100 ports are busy the function throws "no free port".
        For port As Integer = 9100 To 9199
            Dim listener As New TcpListener(IPAddress.Loopback, port)
            Try
                listener.Start()
            Catch ex As SocketException
                Continue For
            End Try
            ' A new GUID-named temp folder for each call keeps tests from sharing a computers
            ' file; dir is ByRef so the caller can delete it afterwards.
            dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
            Directory.CreateDirectory(dir)
            File.WriteAllText(dir & "VisendoMCSComputers.XML", "<VMCS><Computers name=""127.0.0.1"" port=""" & port & """ active=""True""/><Clients/><ActiveServer/></VMCS>")
            Return listener
        Next
        Throw New Exception("no free port")
    End Function

    ' Answers one HTTP request with the given XML and returns the request as read.
    Private Shared Function AnswerOnce(listener As TcpListener, answer As String) As String
        Using client As TcpClient = listener.AcceptTcpClient()
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim request As New StringBuilder
            Dim length As Integer = 0
            ' Reads header lines up to the blank line that ends them; at end of stream ReadLine
            ' gives Nothing, and Nothing <> "" is False in VB, so a closed connection also ends
            ' the loop.
            Dim line As String = reader.ReadLine()
            Do While line <> ""
                request.AppendLine(line)
                ' "content-length:" is 15 characters long, so Substring(15) is the number, e.g.
                ' "Content-Length: 312" gives 312; without the header length stays 0 and the body
                ' array is empty.
                If line.ToLower.StartsWith("content-length:") Then length = CInt(line.Substring(15).Trim)
                line = reader.ReadLine()
            Loop
            Dim body(length - 1) As Char
            Dim got As Integer = 0
            ' Read may return fewer characters than asked for, so the loop runs until the whole
            ' body is in; it reads through the same StreamReader, which may already have buffered
            ' body bytes past the header.
            Do While got < length
                got += reader.Read(body, got, length - got)
            Loop
            request.Append(body)
            ' Content-Length is the UTF-8 byte count of the answer, and "Connection: close" tells
            ' the client the socket ends after this one reply.
            Dim data As Byte() = Encoding.UTF8.GetBytes(answer)
            Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml" & vbCrLf & "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(data, 0, data.Length)
            Return request.ToString
        End Using
    End Function

    ' cAccount.getAccount: the section and method go as the method name, the index as a parameter,
    ' and the field is read from the answer's struct.
    <Fact>
    Public Sub GetConfigFieldReadsTheServiceAnswer()
        Dim dir As String = Nothing
        Dim listener As TcpListener = Listen(dir)
        Globals.Serverpath = dir
        Globals.Command = "VisendoAntispam.Accounts"
        Globals.Method = "get"
        ' The answer runs on another thread because getConfigField below waits for the reply; the
        ' listener is already started, so the client's connect is queued even before
        ' AcceptTcpClient runs.
        Dim server As Task(Of String) = Task.Run(Function() AnswerOnce(listener, "<?xml version=""1.0""?><methodResponse><params><param><value><struct><member><name>pophost</name><value><string>pop.example.org</string></value></member><member><name>dest</name><value><string>a@example.org</string></value></member></struct></value></param></params></methodResponse>"))

        Assert.Equal("a@example.org", Globals.getConfigField("dest", "Index", "3"))

        Dim request As String = server.Result
        listener.Stop()
        Assert.StartsWith("POST /RPC2 HTTP/1.1", request)
        ' The method name is Command and Method joined by a dot, and the index pair is sent as the
        ' single member of a struct with a string value.
        Assert.Contains("<methodName>VisendoAntispam.Accounts.get</methodName><params><param><value><struct><member><name>Index</name><value><string>3</string></value></member></struct></value></param></params>", request)
        Directory.Delete(dir, True)
    End Sub

    ' A fault answer of the service reaches the caller as an exception carrying the faultString.
    <Fact>
    Public Sub FaultAnswerThrowsFaultString()
        Dim dir As String = Nothing
        Dim listener As TcpListener = Listen(dir)
        Globals.Serverpath = dir
        Globals.Command = "VisendoAntispam.General"
        Globals.Method = "set"
        Dim server As Task(Of String) = Task.Run(Function() AnswerOnce(listener, "<?xml version=""1.0""?><methodResponse><fault><value><struct><member><name>faultCode</name><value><int>4</int></value></member><member><name>faultString</name><value><string>no such field: IPX</string></value></member></struct></value></fault></methodResponse>"))

        ' ThrowsAny takes any exception type; only the message is compared with the faultString,
        ' not faultCode 4.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() Globals.setConfigField("IPX", "1"))
        Assert.Equal("no such field: IPX", ex.Message)
        server.Wait()
        listener.Stop()
        Directory.Delete(dir, True)
    End Sub

    ' The named lookup: typed and untyped values, and "on"/"email" picked by their parent's name.
    <Fact>
    Public Sub NamedLookupRules()
        Dim answer As String = "<?xml version=""1.0""?><methodResponse><params><param><value><struct>" &
            "<member><name>Black</name><value><struct><member><name>on</name><value><string>False</string></value></member><member><name>email</name><value><string>b@x</string></value></member></struct></value></member>" &
            "<member><name>Learn</name><value><struct><member><name>on</name><value><string>True</string></value></member><member><name>email</name><value>l@x</value></member></struct></value></member>" &
            "<member><name>pmaddress</name><value>pm@x</value></member><member><name>port</name><value><i4>25</i4></value></member><member><name>empty</name><value/></member>" &
            "</struct></value></param></params></methodResponse>"
        ' Black and Learn both hold "on" and "email", so the parent argument chooses the struct;
        ' l@x is an untyped value and b@x a <string>, and both are read.
        Assert.Equal("True", Ask(answer, "on", "Learn"))
        Assert.Equal("l@x", Ask(answer, "email", "Learn"))
        Assert.Equal("b@x", Ask(answer, "email", "Black"))
        ' "PMADDRESS" finds pmaddress, so names match regardless of case; the <i4> 25 comes back
        ' as the string "25"; an empty <value/> and an absent name both give Nothing.
        Assert.Equal("pm@x", Ask(answer, "PMADDRESS", ""))
        Assert.Equal("25", Ask(answer, "port", ""))
        Assert.Null(Ask(answer, "empty", ""))
        Assert.Null(Ask(answer, "missing", ""))
    End Sub

    ' The hashtable mode (name ""): each two-value array gives a key and its value.
    <Fact>
    Public Sub HashtableModeReadsPairs()
        Dim answer As String = "<?xml version=""1.0""?><methodResponse><params><param><value><array><data>" &
            "<value><array><data><value>alice</value><value><string>0</string></value></data></array></value>" &
            "<value><array><data><value>bob</value><value>1</value></data></array></value>" &
            "</data></array></value></param></params></methodResponse>"
        ' With the name "" the whole answer comes back as an IDictionary; typed and untyped pair
        ' values both come back as strings.
        Dim h As IDictionary = CType(Ask(answer, "", ""), IDictionary)
        Assert.Equal(2, h.Count)
        Assert.Equal("0", h("alice"))
        Assert.Equal("1", h("bob"))
    End Sub

    ''' <summary>
    ''' One getConfigField round trip against a new listener and folder, with Command and Method
    ''' fixed, so only name and parent vary between calls.
    ''' </summary>
    Private Shared Function Ask(ByVal answer As String, ByVal name As String, ByVal parent As String) As Object
        Dim dir As String = Nothing
        Dim listener As TcpListener = Listen(dir)
        Globals.Serverpath = dir
        Globals.Command = "LanmetorAntispam.WarningMail"
        Globals.Method = "get"
        Dim server As Task(Of String) = Task.Run(Function() AnswerOnce(listener, answer))
        ' The two empty arguments keep their defaults, and parent is passed fourth.
        Dim value As Object = Globals.getConfigField(name, , , parent)
        server.Wait()
        listener.Stop()
        Directory.Delete(dir, True)
        Return value
    End Function

End Class
