' Edits the SMTP settings held by cInbound.SMTPServer. On the first request, Page_Load copies the
' configuration returned by getSmtpConfiguration into the text boxes, option checklist, auth
' checkbox and method dropdown; postbacks skip this so the user's edits are kept.
' CBAuth_CheckedChanged enables the user, password and method controls only while authentication
' is checked. btnSave_Click copies the controls into a new SMTPServer and saves it, and either
' handler shows an exception's message in lblerror.
Imports System.Web
Imports System.Web.Security
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl

Partial Class smtptarget
    Inherits System.Web.UI.Page

    Protected Sub CBAuth_CheckedChanged(sender As Object, e As System.EventArgs) Handles CBAuth.CheckedChanged
        If CBAuth.Checked Then
            txtBenutzer.Enabled = True
            txtPass.Enabled = True
            ddlMethod.Enabled = True
        Else
            txtBenutzer.Enabled = False
            txtPass.Enabled = False
            ddlMethod.Enabled = False
        End If

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If (Not (Page.IsPostBack)) Then

            Try
                Dim CSmtp As New cInbound.SMTPServer

                CSmtp = CSmtp.getSmtpConfiguration

                txtSmtp.Text = CSmtp.Server
                txtPort.Text = CSmtp.Port
                txtMaster.Text = CSmtp.PmAddress
                ' Item 0 is SSL and item 1 is the undelivery report, and the save handler uses the
                ' same indices, so reordering the list items swaps these settings.
                CblOptions.Items(0).Selected = CSmtp.UseSSL
                CblOptions.Items(1).Selected = CSmtp.Undeliveryreport
                txtBenutzer.Text = CSmtp.SmtpUser
                txtPass.Text = CSmtp.SmtpPass
                CBAuth.Checked = CSmtp.UseSMTPAuth

                ' Method values 0 to 4 map directly to dropdown indices, and any other value
                ' leaves the default selection. Saving writes SelectedIndex back, so the dropdown
                ' order must match the Method numbering.
                Select Case CSmtp.Method
                    Case 0
                        ddlMethod.SelectedIndex = 0

                    Case 1
                        ddlMethod.SelectedIndex = 1

                    Case 2
                        ddlMethod.SelectedIndex = 2

                    Case 3
                        ddlMethod.SelectedIndex = 3

                    Case 4
                        ddlMethod.SelectedIndex = 4

                End Select

                ' Setting Checked in code does not raise CheckedChanged, so the enabled state is
                ' set here as well.
                If CBAuth.Checked = False Then
                    txtBenutzer.Enabled = False
                    txtPass.Enabled = False
                    ddlMethod.Enabled = False
                Else
                    txtBenutzer.Enabled = True
                    txtPass.Enabled = True
                    ddlMethod.Enabled = True
                End If

            Catch ex As Exception
                lblerror.Text = ex.Message
            End Try
        End If
    End Sub

    Protected Sub btnSave_Click(sender As Object, e As System.EventArgs) Handles btnSave.Click

        Dim CSmtp As New cInbound.SMTPServer

        CSmtp.Server = txtSmtp.Text

        CSmtp.Port = txtPort.Text

        ' The user, password and method are copied whether or not authentication is checked.
        CSmtp.SmtpUser = txtBenutzer.Text
        CSmtp.SmtpPass = txtPass.Text
        CSmtp.Method = ddlMethod.SelectedIndex
        CSmtp.PmAddress = txtMaster.Text
        CSmtp.Undeliveryreport = CblOptions.Items(1).Selected
        CSmtp.UseSSL = CblOptions.Items(0).Selected
        CSmtp.UseSMTPAuth = CBAuth.Checked

        Try
            CSmtp.save()
        Catch ex As Exception
            lblerror.Text = ex.Message
        End Try

    End Sub
End Class
