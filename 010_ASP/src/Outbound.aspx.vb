' Loads, edits, tests and saves the outbound SMTP settings held by cOutbound.Outbound. On the
' first request Page_Load copies each stored value into a form control, and btnSave_Click copies
' the controls back and calls save. btnTest_Click runs one login test against either the direct
' server or the smart host. The CheckedChanged handlers enable or disable the inputs that depend
' on each checkbox. Errors from loading, testing and saving are shown in lblError rather than
' raised.
Imports System.Web.UI.WebControls
Imports System.IO
Imports System.Web.Configuration
Imports System.Web.Mail
Imports System.Net.Mail
Imports System.net
Imports System.net.Sockets
Imports System.Drawing

Partial Public Class SMTPOUT_smtpout
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Stored values are copied in only on the first request, because on a postback the
        ' controls already hold the posted values and reloading would overwrite the user's edits.
        If Not (Page.IsPostBack) Then
            Try

                Dim outb As cOutbound.Outbound
                outb = New cOutbound.Outbound()
                ' The object returned by getOutboundConfiguration is the one used; the instance
                ' created on the line above only serves to make this call.
                outb = outb.getOutboundConfiguration()
                With outb
                    ' CBLOptions items are addressed by position (0 for .Outbound, 1 for
                    ' domainauth, 2 for UseSpecificIp), so their order must match the list markup
                    ' and the same indexes in btnSave_Click.
                    CBLOptions.Items(0).Selected = .Outbound
                    CBLOptions.Items(1).Selected = .domainauth
                    CBLOptions.Items(2).Selected = .UseSpecificIp
                    txtPort.Text = .port
                    txtIP.Text = .server
                    CBAuth.Checked = .UseSMTPAuth
                    CBCram.Checked = .methodCram
                    CBPlain.Checked = .methodPlain
                    txtUser.Text = .smtpuser
                    txtPass.Text = .smtppass
                    txtDomain.Text = .domain
                    CBSmart.Checked = .UseRemoteProxy
                    txtPort2.Text = .RemoteProxyPort
                    txtHost.Text = .RemoteProxyServer
                    ' The dropdown's item order is the method number that btnTest_Click switches
                    ' on, from 0 for NoLoginTest through 4 for NTLMTest.
                    ddlMethode.SelectedIndex = .method
                    CBAuth2.Checked = .smartUseSMTPAuth
                    txtUser2.Text = .SmartSMTPUser
                    txtPass2.Text = .SmartSMTPPass
                End With
                ' These three blocks disable the inputs of unchecked options so the first view
                ' matches the state the CheckedChanged handlers would set.
                If CBAuth2.Checked = False Then
                    ddlMethode.Enabled = False
                    txtUser2.Enabled = False
                    txtPass2.Enabled = False
                End If
                If CBSmart.Checked = False Then
                    txtHost.Enabled = False
                    txtPort2.Enabled = False
                End If
                If CBAuth.Checked = False Then
                    CBCram.Enabled = False
                    CBPlain.Enabled = False
                    txtUser.Enabled = False
                    txtPass.Enabled = False
                End If
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End If

        ' This runs on every request, postbacks included, so the port box, options 1 and 2 and the
        ' test button follow item 0 even when no change handler fires.
        If CBLOptions.Items(0).Selected = True Then
            txtPort.Enabled = True
            CBLOptions.Items(1).Enabled = True
            CBLOptions.Items(2).Enabled = True
            btnTest.Enabled = True
        Else
            txtPort.Enabled = False
            CBLOptions.Items(1).Enabled = False
            CBLOptions.Items(2).Enabled = False
            btnTest.Enabled = False
        End If
    End Sub
    Protected Sub btnTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTest.Click
        ' A test is run only when a smart host or direct SMTP authentication is chosen.
        If CBSmart.Checked = True Or CBAuth.Checked = True Then
            Try
                Dim retVal As String
                Dim tinyTest As New smtpTest
                Dim method As Integer = ddlMethode.SelectedIndex
                ' For the direct server, the method comes from the checkboxes and not from
                ' ddlMethode. CRAM wins over PLAIN, so both checked gives 1 (CramTest) and only
                ' PLAIN gives 3. Neither checked gives 2, AuthLoginTest.
                If CBSmart.Checked = False Then
                    tinyTest.Server = txtIP.Text
                    tinyTest.Port = txtPort.Text
                    tinyTest.User = txtUser.Text
                    tinyTest.Pass = txtPass.Text
                    If CBCram.Checked = True Then
                        method = 1
                    ElseIf CBPlain.Checked = True Then
                        method = 3
                    Else
                        method = 2
                    End If
                Else
                    ' For the smart host, method keeps the dropdown index read above, whether or
                    ' not CBAuth2 is checked.
                    tinyTest.Server = txtHost.Text
                    tinyTest.Port = txtPort2.Text
                    tinyTest.User = txtUser2.Text
                    tinyTest.Pass = txtPass2.Text
                End If


                ' The login method comes from ddlMethode for the smart host and from the direct
                ' login settings for the direct server. An index outside 0 to 4 runs no test, and
                ' the success text below is still set.
                Select Case method
                    Case 0
                        retVal = tinyTest.NoLoginTest.ToString
                        Exit Select
                    Case 1
                        retVal = tinyTest.CramTest.ToString
                        Exit Select
                    Case 2
                        retVal = tinyTest.AuthLoginTest.ToString
                        Exit Select
                    Case 3
                        retVal = tinyTest.PlainLoginTest.ToString
                        Exit Select
                    Case 4
                        retVal = tinyTest.NTLMTest.ToString
                        Exit Select
                End Select
                ' This success text is reached only when the chosen test returned without
                ' throwing, because any exception jumps to the Catch. It names the server and port
                ' that were actually tested.
                If CBSmart.Checked = False Then
                    lblInfo.Text = String.Format("Verbindung zum Server {0} über den Port {1} erfolgreich hergestellt.", txtIP.Text, txtPort.Text)
                Else
                    lblInfo.Text = String.Format("Verbindung zum Server {0} über den Port {1} erfolgreich hergestellt.", txtHost.Text, txtPort2.Text)
                End If
                lblInfo.ForeColor = Color.DarkGreen

            Catch ex As Exception
                ' The user sees a general failure message and the exception's own text goes to
                ' lblError.
                lblInfo.Text = "Es konnte keine Verbindung zum Server hergestellt werden! Bitte überprüfen Sie Ihre Anmeldedaten."
                lblInfo.ForeColor = Color.DarkRed

                lblError.Text = ex.Message
            End Try
        Else

            Try

            Catch ex As Exception
                Dim localHost As String = Net.Dns.GetHostName        'Name des PCs auslesen
                Dim hostIP As Net.IPHostEntry = Net.Dns.GetHostEntry(localHost)   'IP_Adresse auf der der Server läuft aus
                Dim localIP As Net.IPAddress = hostIP.AddressList(0)

                Dim socket1 As New Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Stream, Net.Sockets.ProtocolType.Tcp)
                socket1.Bind(New Net.IPEndPoint(localIP, 2555))
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Starts from the stored configuration and overwrites each property that has a form control
    ''' before saving.
    ''' </summary>
    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim outb As cOutbound.Outbound
        outb = New cOutbound.Outbound()
        outb = outb.getOutboundConfiguration()
        With outb
            .Outbound = CBLOptions.Items(0).Selected
            .domainauth = CBLOptions.Items(1).Selected
            .UseSpecificIp = CBLOptions.Items(2).Selected
            .port = txtPort.Text
            .server = txtIP.Text
            .UseSMTPAuth = CBAuth.Checked
            .methodCram = CBCram.Checked
            .methodPlain = CBPlain.Checked
            .smtpuser = txtUser.Text
            .smtppass = txtPass.Text
            .domain = txtDomain.Text
            .UseRemoteProxy = CBSmart.Checked
            .RemoteProxyPort = txtPort2.Text
            .RemoteProxyServer = txtHost.Text
            .method = ddlMethode.SelectedIndex
            .smartUseSMTPAuth = CBAuth2.Checked
            .SmartSMTPUser = txtUser2.Text
            .SmartSMTPPass = txtPass2.Text
            ' Only the save call is guarded, and a failure shows its message in lblError without
            ' any other feedback.
            Try
                .save()
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Enables the dropdown and the smart host credentials only while smart host authentication is
    ''' checked, matching the first-load state set in Page_Load.
    ''' </summary>
    Protected Sub CBAuth2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBAuth2.CheckedChanged
        If CBAuth2.Checked = True Then
            ddlMethode.Enabled = True
            txtUser2.Enabled = True
            txtPass2.Enabled = True
        Else
            ddlMethode.Enabled = False
            txtUser2.Enabled = False
            txtPass2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Host and port for the smart host can be edited only while CBSmart is checked.
    ''' </summary>
    Protected Sub CBSmart_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSmart.CheckedChanged
        If CBSmart.Checked = True Then
            txtHost.Enabled = True
            txtPort2.Enabled = True
        Else
            txtHost.Enabled = False
            txtPort2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The direct login method checkboxes and credentials follow CBAuth, mirroring the block in
    ''' Page_Load.
    ''' </summary>
    Protected Sub CBAuth_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBAuth.CheckedChanged
        If CBAuth.Checked = True Then
            CBCram.Enabled = True
            CBPlain.Enabled = True
            txtUser.Enabled = True
            txtPass.Enabled = True
        Else
            CBCram.Enabled = False
            CBPlain.Enabled = False
            txtUser.Enabled = False
            txtPass.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only the test button is toggled here, since Page_Load already sets the port box and options
    ''' 1 and 2 from item 0 on every request.
    ''' </summary>
    Protected Sub CBLOptions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBLOptions.SelectedIndexChanged
        If CBLOptions.Items(0).Selected = True Then
            btnTest.Enabled = True
        Else
            btnTest.Enabled = False
        End If
    End Sub
End Class
