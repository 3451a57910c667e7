' Runs a short scripted dialogue against a mail server to test an account's settings and returns a
' readable transcript of it. Each public function opens a TCP connection to the account's host and
' port, and the TLS variants wrap it in an SslStream checked by OnCertificateValidation. Each then
' sends a fixed POP3 or IMAP command sequence and appends every command and server reply to the
' shared strAusgabe builder. The password goes to the server but appears as asterisks in the
' transcript. The TCP connection is closed in a Finally block whether the dialogue completes or
' throws.
Imports System
Imports System.IO
Imports System.Net.Sockets
Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography.X509Certificates



''' <summary>
''' Connections, streams and the transcript are held in fields, so an instance runs one test at a
''' time; two concurrent calls on one instance would share them.
''' </summary>
Public Class accountTest
    Private Tcp As TcpClient
    Private nst As NetworkStream
    Private reader As StreamReader
    Private daten As String
    ''' <summary>
    ''' Transcript shared by all four tests. Each test clears it at the start and returns this same
    ''' instance, so a result returned earlier is overwritten by the next call.
    ''' </summary>
    Private strAusgabe As New StringBuilder
    Private sslstream As SslStream
    Private sreader As StreamReader
    Private line As String


    ''' <summary>
    ''' Sends USER, PASS, STAT and QUIT over plain TCP and reads exactly one line after the greeting
    ''' and after each command, which fits POP3's single-line status replies. A refused connection
    ''' throws from the TcpClient constructor, before the Try, so the Finally does not run for it.
    ''' </summary>
    Public Function pop3Test(ByVal Account As cAccount) As StringBuilder
        strAusgabe.Remove(0, strAusgabe.Length)
        Tcp = New TcpClient(Account.Hostname, Account.Port)
        Try
            nst = Tcp.GetStream
            reader = New StreamReader(nst)

            strAusgabe.Append(vbCrLf + "---------------" + Account.Accounttyp + "-----------------" + vbCrLf + vbCrLf)
            strAusgabe.Append("Verbinde zu " + Account.Hostname + ",Konto: " + Account.Accountname + vbCrLf)
            ' Server greeting sent on connect. ReadLine blocks until it arrives; on a closed
            ' stream it yields Nothing, and only a line break is appended.
            strAusgabe.Append(reader.ReadLine() + vbCrLf)

            daten = "USER " + Account.User + vbCrLf
            strAusgabe.Append("USER: " + Account.User + vbCrLf)
            ' ASCII encoding replaces any non-ASCII character in the user name with '?', so such
            ' names do not reach the server intact.
            nst.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            strAusgabe.Append(reader.ReadLine() + vbCrLf)

            daten = "PASS " + Account.Pass + vbCrLf
            strAusgabe.Append("PASS: ********" + vbCrLf)
            nst.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            strAusgabe.Append(reader.ReadLine() + vbCrLf)

            daten = "STAT" + vbCrLf
            strAusgabe.Append("STAT" + vbCrLf)
            nst.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            ' A successful STAT reply carries the message count and the total mailbox size.
            strAusgabe.Append(reader.ReadLine() + vbCrLf)

            daten = "QUIT" + vbCrLf
            strAusgabe.Append("QUIT" + vbCrLf)
            nst.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            strAusgabe.Append(reader.ReadLine() + vbCrLf + vbCrLf)

            reader.Close()
            nst.Close()
            Return strAusgabe
        Finally
            Tcp.Close()
        End Try

    End Function

    ''' <summary>
    ''' IMAP variant. Commands carry the tags a001 to a003, so the end of each response can be
    ''' recognised by its tagged status line.
    ''' </summary>
    Public Function imapTest(ByVal account As cAccount) As StringBuilder
        strAusgabe.Remove(0, strAusgabe.Length)
        Tcp = New TcpClient(account.Hostname, account.Port)
        Try
            nst = Tcp.GetStream
            reader = New StreamReader(nst)

            strAusgabe.Append(vbCrLf + "---------------" + account.Accounttyp + "-----------------" + vbCrLf & vbCrLf)
            strAusgabe.Append("Verbinde zu " + account.Hostname + ",Konto: " + account.Accountname + vbCrLf)
            strAusgabe.Append(reader.ReadLine() + vbCrLf)

            ' User and password are joined by single spaces without quoting, so neither value may
            ' contain a space.
            daten = "a001 login " + account.User + " " + account.Pass + vbCrLf
            strAusgabe.Append("a001 LOGIN " + account.User + " ********" + vbCrLf)
            nst.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            ' Exactly one line is read here. If the server sends untagged lines before the a001
            ' status, they stay in the reader and are consumed by the SELECT loop.
            strAusgabe.Append(reader.ReadLine() + vbCrLf)

            daten = "a002 select inbox" + vbCrLf
            strAusgabe.Append("a002 SELECT INBOX " + vbCrLf)
            nst.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            ' SELECT answers with several untagged '*' lines before the tagged a002 result.
            ' Reading until a line starts with 'a002 ', or the stream ends, drains the whole
            ' response, so the logout reply is not mixed into it.
            Do
                line = reader.ReadLine()
                strAusgabe.Append(line + vbCrLf)
            Loop Until line Is Nothing OrElse line.StartsWith("a002 ")

            daten = "a003 logout" + vbCrLf
            strAusgabe.Append("a003 LOGOUT" + vbCrLf)
            nst.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            Do
                line = reader.ReadLine()
                strAusgabe.Append(line + vbCrLf)
            Loop Until line Is Nothing OrElse line.StartsWith("a003 ")

            reader.Close()
            nst.Close()
            Return strAusgabe
        Finally
            Tcp.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same POP3 sequence as pop3Test, but over TLS. The SslStream is created with
    ''' leaveInnerStreamOpen False, so closing it also closes the network stream. The hostname given
    ''' to AuthenticateAsClient is the name the server certificate is matched against.
    ''' </summary>
    Public Function spop3Test(ByVal Account As cAccount) As StringBuilder
        strAusgabe.Remove(0, strAusgabe.Length)
        Tcp = New TcpClient(Account.Hostname, Account.Port)
        Try
            Dim CallbackFunc As New RemoteCertificateValidationCallback(AddressOf OnCertificateValidation)
            sslstream = New SslStream(Tcp.GetStream, False, CallbackFunc)
            ' Throws AuthenticationException when OnCertificateValidation returns False; the
            ' Finally still closes the TCP connection.
            sslstream.AuthenticateAsClient(Account.Hostname)
            sreader = New StreamReader(sslstream)

            strAusgabe.Append(vbCrLf + "---------------" + Account.Accounttyp + "-----------------" + vbCrLf & vbCrLf)
            strAusgabe.Append("Verbinde zu " + Account.Hostname + ",Konto: " + Account.Accountname + vbCrLf)
            strAusgabe.Append(sreader.ReadLine() + vbCrLf)


            daten = "USER " + Account.User + vbCrLf
            strAusgabe.Append("USER: " + Account.User + vbCrLf)
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            strAusgabe.Append(sreader.ReadLine + vbCrLf)

            daten = "PASS " + Account.Pass + vbCrLf
            strAusgabe.Append("PASS: ********" + vbCrLf)
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            strAusgabe.Append(sreader.ReadLine + vbCrLf)

            daten = "STAT" + vbCrLf
            strAusgabe.Append("STAT" + vbCrLf)
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            strAusgabe.Append(sreader.ReadLine + vbCrLf)
            daten = "QUIT" + vbCrLf
            strAusgabe.Append("QUIT" + vbCrLf)
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            strAusgabe.Append(sreader.ReadLine + vbCrLf + vbCrLf)

            sreader.Close()
            sslstream.Close()

            Return strAusgabe
        Finally
            Tcp.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs the IMAP sequence of imapTest over TLS, with the same certificate check and close order
    ''' as spop3Test.
    ''' </summary>
    Public Function simapTest(ByVal Account As cAccount) As StringBuilder
        strAusgabe.Remove(0, strAusgabe.Length)
        Tcp = New TcpClient(Account.Hostname, Account.Port)
        Try
            Dim CallbackFunc As New RemoteCertificateValidationCallback(AddressOf OnCertificateValidation)
            sslstream = New SslStream(Tcp.GetStream, False, CallbackFunc)
            sslstream.AuthenticateAsClient(Account.Hostname)

            sreader = New StreamReader(sslstream)

            strAusgabe.Append(vbCrLf + "---------------" + Account.Accounttyp + "-----------------" + vbCrLf & vbCrLf)
            strAusgabe.Append("Verbinde zu " + Account.Hostname + ",Konto: " + Account.Accountname + vbCrLf)
            strAusgabe.Append(sreader.ReadLine() + vbCrLf)

            daten = "a001 login " + Account.User + " " + Account.Pass + vbCrLf
            strAusgabe.Append("a001 LOGIN " + Account.User + " ********" + vbCrLf)
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            strAusgabe.Append(sreader.ReadLine + vbCrLf)

            daten = "a002 select inbox" + vbCrLf
            strAusgabe.Append("a002 SELECT INBOX " + vbCrLf)
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)

            Do
                line = sreader.ReadLine
                strAusgabe.Append(line + vbCrLf)
            Loop Until line Is Nothing OrElse line.StartsWith("a002 ")
            daten = "a003 logout" + vbCrLf
            strAusgabe.Append("a003 LOGOUT" + vbCrLf)
            sslstream.Write(System.Text.Encoding.ASCII.GetBytes(daten), 0, System.Text.Encoding.ASCII.GetBytes(daten).Length)
            Do
                line = sreader.ReadLine
                strAusgabe.Append(line + vbCrLf)
            Loop Until line Is Nothing OrElse line.StartsWith("a003 ")

            sreader.Close()
            sslstream.Close()

            Return strAusgabe
        Finally
            Tcp.Close()
        End Try
    End Function
    ''' <summary>
    ''' Accepts the certificate only when no policy error is reported. Chain errors are rejected by
    ''' the first test, and the final comparison rejects every other flag as well. For example,
    ''' RemoteCertificateNameMismatch on its own returns False because it is not None.
    ''' </summary>
    Private Function OnCertificateValidation(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean

        If (sslPolicyErrors And SslPolicyErrors.RemoteCertificateChainErrors) = SslPolicyErrors.RemoteCertificateChainErrors Then
            Return False
        End If

        Return sslPolicyErrors = SslPolicyErrors.None

    End Function

End Class
