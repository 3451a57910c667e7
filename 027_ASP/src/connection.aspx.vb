' Probes the configured mail servers from the connection test page and writes each result into
' txtAusgabe, reporting any exception text in lblError. The POP3/IMAP handler walks every stored
' account. For each one it opens and closes a raw TCP connection to the host and port, then runs
' the protocol test matching the account's type and appends the result. The SMTP handler loads
' both the inbound and outbound configurations and picks one by the drop-down's index. It chooses
' the authentication test from the stored settings and replaces the output text.
Imports System.Net.Sockets
Imports System.IO

Partial Class connection
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "Testtools"
    Protected Sub btnPOPTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPOPTest.Click
        Dim account As New cAccount
        Dim accounts As New AccountCollection
        ' The collection returned by getAllAccounts replaces the empty one created above.
        accounts = account.getAllAccounts
        Dim host As String
        Dim port As Integer
        Dim user As String
        Dim pass As String
        Dim accountname As String
        Dim connection As TcpClient
        Dim test As New accountTest
        ' Text is appended, so output from earlier clicks stays above the new run.
        txtAusgabe.Text &= vbNewLine & "Beginne Test..." & vbNewLine & vbNewLine

        Try
            For Each account In accounts
                ' getAllAccounts fills only name and type; host, port and login come with the account's index.
                account.getAccount(account.Accountname, accounts.IndexOf(account) + 1)
                With account
                    host = .Hostname
                    port = .Port
                    user = .User
                    pass = .Pass
                    accountname = .Accountname
                    ' The TcpClient constructor connects at once, so an unreachable host or
                    ' refused port throws here. That ends the loop for all remaining accounts,
                    ' skips the closing line and shows the message in lblError.
                    connection = New TcpClient(host, port)
                    connection.Close()
                End With
                ' An account type other than these four adds no output for that account.
                Select Case account.Accounttyp
                    Case "POP3"
                        txtAusgabe.Text &= test.pop3Test(account).ToString
                    Case "SPOP3"
                        txtAusgabe.Text &= test.spop3Test(account).ToString
                    Case "IMAP"
                        txtAusgabe.Text &= test.imapTest(account).ToString
                    Case "SIMAP"
                        txtAusgabe.Text &= test.simapTest(account).ToString
                End Select
            Next
            txtAusgabe.Text &= vbNewLine & "Test beendet" & vbNewLine
        Catch ex As Exception
            lblError.Text = ex.Message
        Finally
        End Try
    End Sub

    Protected Sub btnSMTPTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSMTPTest.Click

        Try
            Dim outbound As New cOutbound.Outbound
            ' Both configurations are loaded whichever type is selected, so a failure loading
            ' either one aborts the test.
            outbound = outbound.getOutboundConfiguration
            Dim inbound As New cInbound.SMTPServer
            inbound = inbound.getSmtpConfiguration
            ' Index 0 is the Inbound item, the first one the page adds to the drop-down.
            If ddltype.SelectedIndex() = 0 Then
                Dim smtpTest As New smtpTest
                'inbound
                smtpTest.Server = inbound.Server
                smtpTest.Port = inbound.Port
                smtpTest.User = inbound.SmtpUser
                smtpTest.Pass = inbound.SmtpPass
                ' The method codes map to tests as follows: 0 gives no login, 1 CRAM, 2 AUTH
                ' LOGIN, 3 PLAIN and 4 NTLM. Any other value leaves the output box as it was.
                If inbound.UseSMTPAuth = True Then
                    Select Case inbound.Method
                        Case 0
                            txtAusgabe.Text = smtpTest.NoLoginTest().ToString
                        Case 1
                            txtAusgabe.Text = smtpTest.CramTest().ToString
                        Case 2
                            txtAusgabe.Text = smtpTest.AuthLoginTest().ToString
                        Case 3
                            txtAusgabe.Text = smtpTest.PlainLoginTest().ToString
                        Case 4
                            txtAusgabe.Text = smtpTest.NTLMTest().ToString
                    End Select
                Else
                    txtAusgabe.Text = smtpTest.TestWithoutAuthentication().ToString
                End If
            Else
                Dim smtpTest As New smtpTest
                Dim method As Integer = outbound.method
                ' Clearing first means an out-of-range method shows an empty box instead of an
                ' earlier result.
                txtAusgabe.Text = ""
                If outbound.smartUseSMTPAuth = False Then
                    'outbound
                    smtpTest.Server = outbound.server
                    smtpTest.Port = outbound.port
                    smtpTest.User = outbound.smtpuser
                    smtpTest.Pass = outbound.smtppass
                    ' CRAM takes priority over PLAIN, and neither flag gives AUTH LOGIN; for
                    ' example, methodCram and methodPlain both True yield method 1.
                    If outbound.methodCram = True Then
                        method = 1
                    ElseIf outbound.methodPlain = True Then
                        method = 3
                    Else
                        method = 2
                    End If
                Else
                    smtpTest.Server = outbound.RemoteProxyServer
                    smtpTest.Port = outbound.RemoteProxyPort
                    smtpTest.User = outbound.SmartSMTPUser
                    smtpTest.Pass = outbound.SmartSMTPPass
                End If
                ' Either flag selects an authenticated test. The handshake comes from the direct
                ' login settings for the plain server and from outbound.method for the smart host.
                If outbound.UseSMTPAuth = True Or outbound.smartUseSMTPAuth = True Then

                    Select Case method
                        Case 0
                            txtAusgabe.Text = smtpTest.NoLoginTest().ToString
                        Case 1
                            txtAusgabe.Text = smtpTest.CramTest().ToString
                        Case 2
                            txtAusgabe.Text = smtpTest.AuthLoginTest().ToString
                        Case 3
                            txtAusgabe.Text = smtpTest.PlainLoginTest().ToString
                        Case 4
                            txtAusgabe.Text = smtpTest.NTLMTest().ToString
                    End Select
                Else
                    txtAusgabe.Text = smtpTest.TestWithoutAuthentication().ToString
                End If
            End If
        Catch ex As IOException
            ' An IOException is reported as the server rejecting the chosen authentication,
            ' followed by the exception's own message.
            lblError.Text = "Der Server unterstützt die ausgewählte Authentifizierung nicht!" & vbNewLine
            lblError.Text &= ex.Message
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

#End Region

End Class
