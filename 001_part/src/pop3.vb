' Talks POP3 to a mail server over a TcpClient, either plain or wrapped in an SslStream, and
' offers connect, login, retrieve, delete, quit and header listing as methods. Every command is
' written to the plain stream or the SSL stream according to _usessl, and every reply is read
' through one StreamReader built over whichever stream the connect method created, so UseSSL must
' match the connect call used. Callers connect first, then call anmelden, which reads the server
' greeting, logs in and then fills the mail count and the per-mail size array that ReadOutHeader
' relies on. ReadOutHeader can also connect and log in by itself. schließen sends QUIT and clears
' the state flags.
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Public Class pop3
    Private _port As Integer
    Private _verbunden As Boolean
    Private _user As String
    Private _pass As String
    Private _angemeldet As Boolean
    Private _server As String
    Private _usessl As Boolean
    Private _anzahlmails As Integer
    ''' <summary>
    ''' The size of message n sits at index n - 1; getMailSize fills this after login.
    ''' </summary>
    Private _mailgröße() As Integer

    Private nst As NetworkStream
    Private sslstream As SslStream
    ''' <summary>
    ''' Reads every server reply line; it wraps nst after verbinden and sslstream after
    ''' verbindenSSL.
    ''' </summary>
    Private nreader As StreamReader
    Private Client As TcpClient
    ''' <summary>
    ''' Scratch buffer for the command being sent, reused by every method.
    ''' </summary>
    Private sendData As String
    Private header As String

    Public ReadOnly Property angemeldet() As Boolean
        Get
            angemeldet = _angemeldet
        End Get
    End Property

    Public Property Server() As String
        Get
            Server = _server
        End Get
        Set(ByVal Value As String)
            _server = Value
        End Set
    End Property

    Public Property UseSSL() As Boolean
        Get
            UseSSL = _usessl
        End Get
        Set(ByVal Value As Boolean)
            _usessl = Value
        End Set
    End Property

    Public Property Passwort() As String
        Get
            Passwort = _pass
        End Get
        Set(ByVal Value As String)
            _pass = Value
        End Set
    End Property

    Public Property User() As String
        Get
            User = _user
        End Get
        Set(ByVal Value As String)
            _user = Value
        End Set
    End Property

    Public Property port() As Integer
        Get
            Return _port
        End Get
        Set(ByVal Value As Integer)
            _port = Value
        End Set
    End Property

    Public ReadOnly Property verbunden() As Boolean
        Get
            verbunden = _verbunden
        End Get
    End Property

    Public ReadOnly Property AnzahlMails() As Integer
        Get
            AnzahlMails = _anzahlmails
        End Get
    End Property

    Public ReadOnly Property Mailgröße() As Integer()
        Get
            Mailgröße = _mailgröße
        End Get
    End Property

    Private Sub getMailSize()
        Dim mailanzahl As Integer = AnzahlMails
        ' VB sizes arrays by upper bound, so this holds mailanzahl + 1 entries: slots 0 to
        ' mailanzahl - 1 are used and the last stays 0. With zero mails the loop does not run and
        ' the array holds a single 0.
        Dim mgrössen(mailanzahl) As Integer
        Dim tmp As String
        Dim i As Integer

        For i = 1 To mailanzahl
            sendData = "LIST " & i & vbNewLine
            If _usessl = False Then
                nst.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
            Else
                sslstream.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
            End If
            tmp = nreader.ReadLine()
            ' The reply is "+OK n size". Taking from the last space keeps the leading space, and
            ' the implicit conversion to Integer drops it. For "+OK 2 1200", LastIndexOf gives 5,
            ' and Substring(5, 5) is " 1200", stored as 1200 at index 1.
            mgrössen(i - 1) = tmp.Substring(tmp.LastIndexOf(" "), tmp.Length - tmp.LastIndexOf(" "))
        Next i
        _mailgröße = mgrössen
    End Sub


    ''' <summary>
    ''' Sends STAT and takes the first numeric word of the reply as the mail count. For "+OK 3 4500"
    ''' the words are "+OK", "3" and "4500", so the count is 3 and the total size is ignored.
    ''' </summary>
    Private Sub getNumberofMails()
        sendData = "STAT" & vbNewLine
        If _usessl = False Then
            nst.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
        Else
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
        End If
        Dim antwort As String = nreader.ReadLine()
        Dim splitted() As String
        splitted = antwort.Split()
        For Each wort As String In splitted
            If IsNumeric(wort) = True Then
                antwort = wort
                Exit For
            End If
        Next
        _anzahlmails = antwort
    End Sub

    ''' <summary>
    ''' Opens a plain connection. Returns False only if the TcpClient cannot be created; the return
    ''' type is Object because none is declared.
    ''' </summary>
    Public Function verbinden()
        Try
            Client = New TcpClient(_server, _port)
        Catch
            Return False
        End Try
        nst = Client.GetStream()
        nreader = New StreamReader(nst)
        _verbunden = True
        Return True
    End Function

    ''' <summary>
    ''' Opens an SSL connection to _server and checks the certificate through
    ''' AddressOfOnCertificateValidation. A failed TCP connect returns quietly and leaves _verbunden
    ''' as it was; a failed handshake closes the client and rethrows.
    ''' </summary>
    Public Sub verbindenSSL()
        Try
            Client = New TcpClient(_server, _port)
        Catch
            Exit Sub
        End Try
        Dim meinercallback As New RemoteCertificateValidationCallback(AddressOf AddressOfOnCertificateValidation)
        sslstream = New SslStream(Client.GetStream, False, meinercallback)
        Try
            sslstream.AuthenticateAsClient(_server)
        Catch
            Client.Close()
            Throw
        End Try
        If sslstream.IsAuthenticated Then
            _verbunden = True
        Else
            _verbunden = False
        End If
        nreader = New StreamReader(sslstream)
    End Sub

    ''' <summary>
    ''' Needs a connection made by verbinden or verbindenSSL. The first ReadLine consumes the server
    ''' greeting, so the USER reply is the next line read. Each step is accepted only if its reply
    ''' starts with "+OK". On success it runs STAT before LIST, because getMailSize sizes its array
    ''' from AnzahlMails.
    ''' </summary>
    Public Function anmelden()
        If verbunden = True Then
            sendData = "USER " & _user & vbNewLine
            If _usessl = False Then
                Dim temp As String = nreader.ReadLine()
                nst.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
            Else
                Dim temp As String = nreader.ReadLine()
                sslstream.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
            End If
            Dim tmp As String = nreader.ReadLine()
            If tmp.Substring(0, 3) <> "+OK" Then Return False
            sendData = "PASS " & _pass & vbNewLine
            If _usessl = False Then
                nst.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
            Else
                sslstream.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
            End If
            tmp = nreader.ReadLine()
            If tmp.Substring(0, 3) <> "+OK" Then Return False
            _angemeldet = True
            getNumberofMails()
            getMailSize()
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sends RETR for message nummer (counted from 1) and returns an Object that is either False or
    ''' the message text.
    ''' </summary>
    Public Function abfragen(ByVal nummer As Integer)
        sendData = "RETR " & nummer & vbNewLine
        If _usessl = False Then
            nst.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
        Else
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
        End If
        Dim temp As String
        Dim message As String = nreader.ReadLine()
        ' Returns False on an error reply or when the connection ends early. Otherwise it returns
        ' the status line followed by every line up to and including the terminating ".".
        If message.Substring(0, 3) = "-ER" Then Return False
        message = message & vbNewLine
        ' temp starts as Nothing, which VB compares as an empty string, so the loop runs at least
        ' once.
        While temp <> "."
            temp = nreader.ReadLine()
            If temp Is Nothing Then Return False
            message = message & temp & vbNewLine
        End While
        Return message
    End Function

    ''' <summary>
    ''' Sends DELE for the given message number; any reply that does not start with "-ER" counts as
    ''' success.
    ''' </summary>
    Public Function löschen(ByVal nummer As String)
        sendData = "DELE " & nummer & vbNewLine
        If _usessl = False Then
            nst.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
        Else
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
        End If
        If nreader.ReadLine.Substring(0, 3) = "-ER" Then Return False
        Return True
    End Function

    ''' <summary>
    ''' QUIT is sent only when logged in, and the stream it was written to is closed next. The
    ''' reader and client are closed whenever connected. Both flags are cleared in every case, so a
    ''' second call only resets them.
    ''' </summary>
    Public Sub schließen()
        If _verbunden = True AndAlso _angemeldet = True Then
            sendData = "QUIT" & vbNewLine
            If _usessl = False Then
                nst.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
                nst.Close()
            Else
                sslstream.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
                sslstream.Close()
            End If
        End If
        If _verbunden = True Then
            nreader.Close()
            Client.Close()
        End If
        _verbunden = False
        _angemeldet = False
    End Sub

    ''' <summary>
    ''' Fills Table with one row per mail from start to ende (counted from 1), connecting and
    ''' logging in first if needed. Returns the table inside a new DataSet, or Nothing when connect
    ''' or login fails. Table must have the columns Email, Betreff, Absender, Datum and Größe.
    ''' </summary>
    Public Function ReadOutHeader(ByVal Table As DataTable, ByVal start As Integer, ByVal ende As Integer) As DataSet
        Dim tmp As String
        Dim whole As String
        Dim ds As New DataSet
        Dim tabzwischen As DataTable
        Dim tabzeile As DataRow
        Dim values() As String

        If Not _verbunden Then
            If _usessl Then
                verbindenSSL()
            Else
                verbinden()
            End If
            ' A handshake failure in verbindenSSL throws out of this method before this check is
            ' reached.
            If Not _verbunden Then Return Nothing
        End If
        If Not _angemeldet Then
            If Not anmelden() Then Return Nothing
        End If

        ' Only ende is clamped: with ende 50 and 3 mails the loop stops at 3. start is used as
        ' given.
        If _anzahlmails < ende Then ende = _anzahlmails

        For i As Integer = start To ende
            ' TOP n 0 asks for headers only. The header ends at the blank line; the rest of the
            ' reply, up to its closing ".", is read past.
            sendData = "TOP " & i & " 0" & vbNewLine

            If _usessl = False Then
                nst.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
            Else
                sslstream.Write(System.Text.Encoding.ASCII.GetBytes(sendData), 0, System.Text.Encoding.ASCII.GetBytes(sendData).Length)
            End If
            header = ""
            ' The first line read is the +OK status line, so it also ends up in header; the loop
            ' stops after the first empty line.
            Do
                tmp = nreader.ReadLine()
                whole = tmp & vbNewLine
                header = header & whole

            Loop While tmp.Length <> 0
            ' Reads until the lone "." or until the stream ends and ReadLine returns Nothing.
            Do
                tmp = nreader.ReadLine()
            Loop While tmp IsNot Nothing AndAlso tmp <> "."
            tabzeile = Table.NewRow()
            tabzeile("Email") = i
            values = header.Split(vbNewLine)
            ' Contains matches the tag anywhere in a line, and a later match overwrites an earlier
            ' one.
            For Each wert As String In values
                If wert.Contains("Subject:") Then
                    ' Everything after the first colon is kept, including the leading space. For
                    ' "Subject: Hi", IndexOf gives 7 and Substring(8, 3) is " Hi".
                    tabzeile("Betreff") = wert.Substring(wert.IndexOf(":") + 1, wert.Length - wert.IndexOf(":") - 1)
                ElseIf wert.Contains("From:") Then
                    tabzeile("Absender") = wert.Substring(wert.IndexOf(":") + 1, wert.Length - wert.IndexOf(":") - 1)
                ElseIf wert.Contains("Date:") Then
                    tabzeile("Datum") = wert.Substring(wert.IndexOf(":") + 1, wert.Length - wert.IndexOf(":") - 1)
                End If
            Next
            ' Uses the LIST size collected at login, so sizes reflect the mailbox as it was then.
            tabzeile("Größe") = _mailgröße(i - 1) & " Byte"
            Table.Rows.Add(tabzeile)
        Next
        ds = New DataSet
        ' A DataTable can belong to only one DataSet, so Add throws if Table is already in one.
        ds.Tables.Add(Table)
        Return ds
    End Function

    ''' <summary>
    ''' Accepts the server certificate only when the SSL policy check reported no errors.
    ''' </summary>
    Private Function AddressOfOnCertificateValidation(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        If sslPolicyErrors <> SslPolicyErrors.None Then
            Return False
        End If
        Return True
    End Function

End Class

'COMMANDO to send: USER LIST RETR
