Imports System.IO
Imports System.Text
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Sockets

Public Class imap
    Private client As TcpClient
    ''' <summary>
    ''' Every server reply is read line by line through this reader, over whichever stream the
    ''' connect method opened.
    ''' </summary>
    Private sreader As StreamReader
    Private sslstream As SslStream
    ''' <summary>
    ''' Only one of netstream and sslstream is set, by verbinden or verbindenSSL respectively. Every
    ''' write picks one by _usessl, so usessl must match the connect method that was used.
    ''' </summary>
    Private netstream As NetworkStream
    ''' <summary>
    ''' Holds the command being sent; each method overwrites it before writing.
    ''' </summary>
    Private data As String
    ''' <summary>
    ''' Message count parsed from the last SELECT reply in abholen.
    ''' </summary>
    Private _mails As Integer
    Private _server As String
    Private _port As Integer
    Private _verbunden As Boolean
    Private _user As String
    Private _pass As String
    Private _usessl As Boolean
    Private _angemeldet As Boolean

    Public ReadOnly Property mails() As Integer
        Get
            Return _mails
        End Get
    End Property

    Public Property usessl() As Boolean
        Get
            Return _usessl
        End Get
        Set(ByVal value As Boolean)
            _usessl = value
        End Set
    End Property

    Public Property angemeldet() As Boolean
        Get
            Return _angemeldet
        End Get
        Set(ByVal value As Boolean)
            _angemeldet = value
        End Set
    End Property

    Public Property User() As String
        Get
            Return _user
        End Get
        Set(ByVal value As String)
            _user = value
        End Set
    End Property
    Public Property Pass() As String
        Get
            Return _pass
        End Get
        Set(ByVal value As String)
            _pass = value
        End Set
    End Property
    Public Property Server() As String
        Get
            Return _server
        End Get
        Set(ByVal value As String)
            _server = value
        End Set
    End Property
    Public Property Port() As Integer
        Get
            Return _port
        End Get
        Set(ByVal value As Integer)
            _port = value
        End Set
    End Property
    Public ReadOnly Property verbunden() As Boolean
        Get
            Return _verbunden
        End Get
    End Property

    ''' <summary>
    ''' Opens a plain TCP connection and returns False only when connecting fails. The server
    ''' greeting is left unread for anmelden.
    ''' </summary>
    Public Function verbinden()
        Try
            client = New TcpClient(_server, _port)
        Catch e As Exception
            Return False
        End Try

        ' Client-Stream initialisieren
        netstream = client.GetStream()
        sreader = New StreamReader(netstream)
        _verbunden = True

        Return True
    End Function

    ''' <summary>
    ''' If the TLS handshake fails, the socket is closed and the exception goes to the caller. The
    ''' result is True whenever the handshake returns, so verbunden carries the actual outcome.
    ''' </summary>
    Public Function verbindenSSL()
        Dim callback As RemoteCertificateValidationCallback
        ' Client-Socket herstellen 

        Try
            client = New TcpClient(_server, _port)
        Catch e As Exception
            Return False
        End Try

        ' Client-Stream initialisieren 
        callback = New RemoteCertificateValidationCallback(AddressOf Me.AddressOfOnCertificateValidation)
        sslstream = New SslStream(client.GetStream(), False, _
            callback)
        ' Client als authentifiziert kennzeichnen  
        Try
            sslstream.AuthenticateAsClient(_server)
        Catch
            client.Close()
            Throw
        End Try

        If sslstream.IsAuthenticated = True Then
            _verbunden = True
        Else
            _verbunden = False
        End If


        sreader = New StreamReader(sslstream)

        Return True

    End Function

    ''' <summary>
    ''' Must run right after connecting, because it consumes the server greeting as its first line.
    ''' The tagged LOGIN reply must be the very next line; any untagged line before it counts as a
    ''' failed login.
    ''' </summary>
    Public Function anmelden()
        If (Not sreader.ReadLine().StartsWith("* OK")) Then
            Return (False)
        End If

        ' Auf den Server einloggen
        data = "a001 login " & ImapQuote(_user) & " " & ImapQuote(_pass) & vbCr & vbLf

        If (_usessl = False) Then
            netstream.Write(System.Text.Encoding.ASCII.GetBytes(data), _
                 0, System.Text.Encoding.ASCII.GetBytes(data).Length)
        Else
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(data), _
                            0, System.Text.Encoding.ASCII.GetBytes(data).Length)
        End If

        ' Anmeldung überprüfen
        If (Not sreader.ReadLine().StartsWith("a001 OK")) Then
            _angemeldet = False
            Return (False)

        End If

        _angemeldet = True
        Return (True)

    End Function

    ''' <summary>
    ''' Line breaks are removed first. Backslashes are then escaped before quotes, so the
    ''' backslashes added for quotes are not doubled. Example: ab"c\d becomes "ab\"c\\d", and
    ''' Nothing becomes "".
    ''' </summary>
    Private Function ImapQuote(ByVal value As String) As String
        If value Is Nothing Then
            value = ""
        End If
        value = value.Replace(vbCr, "").Replace(vbLf, "")
        Return """" & value.Replace("\", "\\").Replace("""", "\""") & """"
    End Function

    ''' <summary>
    ''' Adds one row per message from start to ende to table and returns a new DataSet holding it,
    ''' or False when the SELECT reply does not start with "*". The table needs the columns Email,
    ''' Betreff, Absender, Datum and Größe. Tables.Add throws if the table already belongs to
    ''' another DataSet.
    ''' </summary>
    Public Function abholen(ByVal table As DataTable, ByVal start As Integer, ByVal ende As Integer)

        Dim ds As New DataSet
        Dim temp As String = ""
        Dim header As String = ""
        Dim tmp2 As String
        Dim data2() As String
        Dim line As String
        Dim neweintrag As DataRow
        Dim newrepl As String = ""
        'Connect
        If _verbunden = False Then
            ' The return values of connecting and logging in are not checked; the writes that
            ' follow assume both worked.
            If _usessl Then verbindenSSL() Else verbinden()
        End If

        'Login
        If _angemeldet = False Then
            Call anmelden()
        End If

        data = "a002 select inbox" & vbCr & vbLf

        If (_usessl = False) Then
            netstream.Write(Encoding.ASCII.GetBytes(data), _
                0, Encoding.ASCII.GetBytes(data).Length)
        Else
            sslstream.Write(Encoding.ASCII.GetBytes(data), _
                       0, Encoding.ASCII.GetBytes(data).Length)
        End If

        tmp2 = ""
        ' Collects every line up to and including the tagged OK, so newrepl begins with the first
        ' untagged line.
        Do
            tmp2 = sreader.ReadLine() & vbCr & vbLf
            newrepl = newrepl & tmp2
        Loop Until tmp2.StartsWith("a002 OK")

        ' Any other first line means SELECT did not succeed. Otherwise the count is the text
        ' between "* " and "EXISTS" on the third line: "* 42 EXISTS" gives " 42 ", which is
        ' trimmed and converted to 42.
        If Not newrepl.StartsWith("*") Then
            Return False
        Else
            ' The mail server answers SELECT with FLAGS and PERMANENTFLAGS first, so "* n EXISTS" is the third line.
            _mails = newrepl.Split(vbCr & vbLf)(2).Substring(newrepl.Split(vbCr & vbLf)(2).IndexOf("* ") + 1, newrepl.Split(vbCr & vbLf)(2).IndexOf("EXISTS") - newrepl.Split(vbCr & vbLf)(2).IndexOf("* ") - 1).Trim()
        End If
        ' Clamps the upper bound to the mailbox size: ende 50 with 42 messages fetches up to 42.
        ' start is not checked, and a start above ende fetches nothing.
        If _mails < ende Then
            ende = _mails
        End If

        'Laden

        For i As Integer = start To ende Step 1

            ' The FETCH FULL reply is used only for its RFC822.SIZE value; the header fields come
            ' from the separate a004 fetch.
            data = "a003 fetch " & i & " full" & vbCr & vbLf

            If (_usessl = False) Then
                netstream.Write(Encoding.ASCII.GetBytes(data), _
                     0, Encoding.ASCII.GetBytes(data).Length)
            Else
                sslstream.Write(Encoding.ASCII.GetBytes(data), _
                            0, Encoding.ASCII.GetBytes(data).Length)
            End If

            ' Die Serverantwort lesen
            tmp2 = ""
            temp = ""
            Do                ' Solange lesen und warten bis Antwort beendet.
                tmp2 = sreader.ReadLine() & vbCr & vbLf
                temp = temp & tmp2
            Loop Until tmp2.StartsWith("a003 OK")

            data = "a004 fetch " & i & " rfc822.header" & vbCr & vbLf

            If (_usessl = False) Then
                netstream.Write(Encoding.ASCII.GetBytes(data), _
                    0, Encoding.ASCII.GetBytes(data).Length)
            Else
                sslstream.Write(Encoding.ASCII.GetBytes(data), _
                            0, Encoding.ASCII.GetBytes(data).Length)
            End If

            ' Die Serverantwort lesen
            tmp2 = ""
            header = ""
            Do                ' Solange lesen und warten bis Antwort beendet.
                tmp2 = sreader.ReadLine() & vbCr & vbLf
                header = header & tmp2
            Loop Until tmp2.StartsWith("a004 OK")

            ' The Email column holds the sequence number, which is the number delete expects.
            neweintrag = table.NewRow()
            neweintrag.Item("Email") = i

            data2 = header.Split(vbCr & vbLf)

            ' Lines are matched with Contains, so a header such as "X-Original-From:" matches too,
            ' and a later matching line overwrites an earlier one. A line containing "Subject:" is
            ' never taken as From or Date, and folded continuation lines are not joined.
            For Each line In data2
                If line.Contains("Subject:") Then
                    neweintrag.Item("Betreff") = line.Substring(line.IndexOf(":") + 1, line.Length - line.IndexOf(":") - 1)
                ElseIf line.Contains("From:") Then
                    neweintrag.Item("Absender") = line.Substring(line.IndexOf(":") + 1, line.Length - line.IndexOf(":") - 1)
                ElseIf line.Contains("Date:") Then
                    neweintrag.Item("Datum") = line.Substring(line.IndexOf(":") + 1, line.Length - line.IndexOf(":") - 1)
                End If
            Next

            ' Takes the text between "RFC822.SIZE" and "ENVELOPE" in the FETCH FULL reply. For
            ' example, "RFC822.SIZE 2048 ENVELOPE" gives "2048Bytes" with no space. This depends
            ' on the server listing the size before the envelope.
            neweintrag.Item("Größe") = temp.Substring(temp.IndexOf("RFC822.SIZE") + "RFC822.SIZE".Length, temp.IndexOf("ENVELOPE") - temp.IndexOf("RFC822.SIZE") - "RFC822.SIZE".Length).Trim() & "Bytes"

            table.Rows.Add(neweintrag)

        Next

        ds.Tables.Add(table)
        Return ds

    End Function

    ''' <summary>
    ''' Acts only on a connection that is already logged in; otherwise it returns False without
    ''' sending anything. It flags message number mail as deleted and expunges at once. After that,
    ''' higher sequence numbers shift down by one, so numbers stored from abholen no longer match.
    ''' </summary>
    Public Function delete(ByVal mail As Integer)

        'Connect
        If _verbunden = True Then
            'Login
            If _angemeldet = True Then
                'Select
                data = "a002 select inbox" & vbCr & vbLf

                If (_usessl = False) Then
                    netstream.Write(Encoding.ASCII.GetBytes(data), _
                        0, Encoding.ASCII.GetBytes(data).Length)
                Else
                    sslstream.Write(Encoding.ASCII.GetBytes(data), _
                               0, Encoding.ASCII.GetBytes(data).Length)
                End If

                Dim temp As String
                temp = ""
                Dim tmp2 As String
                tmp2 = ""

                Do
                    tmp2 = sreader.ReadLine() & vbCr & vbLf
                    temp = temp & tmp2
                Loop Until tmp2.StartsWith("a002 OK")

                If Not temp.StartsWith("*") Then
                    Return False
                End If

                'store
                data = "a003 store " & mail & " +flags \deleted" & vbCr & vbLf

                If (_usessl = False) Then
                    netstream.Write(Encoding.ASCII.GetBytes(data), _
                        0, Encoding.ASCII.GetBytes(data).Length)
                Else
                    sslstream.Write(Encoding.ASCII.GetBytes(data), _
                               0, Encoding.ASCII.GetBytes(data).Length)
                End If

                temp = ""
                tmp2 = ""

                Do
                    tmp2 = sreader.ReadLine() & vbCr & vbLf
                    temp = temp & tmp2
                Loop Until tmp2.StartsWith("a003 OK")

                ' STORE is answered with an untagged FETCH line first; the tagged reply is the last line read.
                If Not tmp2.StartsWith("a003 OK") Then
                    Return False
                End If

                'exclude
                data = "a004 expunge" & vbCr & vbLf

                If (_usessl = False) Then
                    netstream.Write(Encoding.ASCII.GetBytes(data), _
                        0, Encoding.ASCII.GetBytes(data).Length)
                Else
                    sslstream.Write(Encoding.ASCII.GetBytes(data), _
                               0, Encoding.ASCII.GetBytes(data).Length)
                End If

                ' Expects exactly one untagged EXPUNGE line followed by the tagged OK; any other
                ' reply shape returns False. AndAlso short-circuits, so the second line is read
                ' only when the first starts with "*".
                If (sreader.ReadLine().StartsWith("*") AndAlso sreader.ReadLine().StartsWith("a004 OK")) Then
                    Return True
                End If

            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Sends LOGOUT and reports whether the first reply line is the server's BYE. The verbunden and
    ''' angemeldet flags are left unchanged.
    ''' </summary>
    Public Function Quit()
        data = "a006 logout" & vbCr & vbLf

        If (_usessl = False) Then
            netstream.Write(Encoding.ASCII.GetBytes(data), _
                  0, Encoding.ASCII.GetBytes(data).Length)
        Else
            sslstream.Write(Encoding.ASCII.GetBytes(data), _
                 0, Encoding.ASCII.GetBytes(data).Length)
        End If

        If (sreader.ReadLine().StartsWith("* BYE")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts the server certificate only when the framework reports no policy errors, such as a
    ''' name mismatch or an untrusted chain. Returning False makes AuthenticateAsClient fail in
    ''' verbindenSSL.
    ''' </summary>
    Private Function AddressOfOnCertificateValidation( _
         ByVal sender As Object, ByVal certificate As X509Certificate, _
         ByVal chain As X509Chain, ByVal policyErrors As SslPolicyErrors) As Boolean
        ' In dieser Funktion kann ein Zertifikat für die SSL-Verbindung  
        ' entsprechend geprüft werden. Wird die Funktion True zurück- 
        ' liefern, wird die Verbindung ohne Fehlermeldung aufgebaut. 

        If policyErrors <> SslPolicyErrors.None Then
            Return False
        End If

        Return True
    End Function

End Class
