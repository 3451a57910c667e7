' On the first request only, loads the MX filter settings through a
' cPlugin.PluginConfiguration.MXFilter instance and shows the check-email flag, request timeout
' and aggressivity in the form. Any exception's message goes to lblError instead.
Partial Public Class SpamFilter_DNSMX
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If (Not Page.IsPostBack) Then
            Try

                Dim myMXConf As New cPlugin.PluginConfiguration.MXFilter
                myMXConf = myMXConf.getMxFilterConfiguration()

                Me.cbMXRequest.Checked = myMXConf.CheckEmailAdress
                Me.txtRequest.Text = CStr(myMXConf.RequestTimeout)
                Me.txtPropability.Text = CStr(myMXConf.Aggressivity)

            Catch ex As Exception
                Me.lblError.Text = ex.Message
            End Try
        End If
    End Sub
End Class
