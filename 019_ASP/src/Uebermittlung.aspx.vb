Public Partial Class SMTPOUT_Uebermittlung
    Inherits System.Web.UI.Page
    Dim Outbound As New cOutbound.Outbound()

    Protected Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' CInt fails on empty, non-numeric or out-of-range text before save runs, so nothing is
        ' stored and the message goes to lblError.
        Try
            Outbound.getOutboundConfiguration()
            Outbound.retryMinutes = CInt(txtMins.Text)
            Outbound.retries = CInt(txtAttempt.Text)
            Outbound.retryHours = CInt(txtHours.Text)
            Outbound.globaltries = CInt(txtGlobalAttempt.Text)
            Outbound.save()
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Outbound.getOutboundConfiguration()
            txtMins.Text = CStr(Outbound.retryMinutes)
            txtAttempt.Text = CStr(Outbound.retries)
            txtHours.Text = CStr(Outbound.retryHours)
            txtGlobalAttempt.Text = CStr(Outbound.globaltries)
        End If
    End Sub
End Class
