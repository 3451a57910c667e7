' Shows and stores proxy and filter settings through cInbound.Proxy. On the first request
' Page_Load copies the stored configuration into the inbound-gateway checkbox and mail-count box;
' btnSave_Click builds a fresh Proxy from those controls and saves it. Load errors and invalid
' counts appear in lblError.
Imports cInbound
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Web.SessionState
Partial Public Class Proxy
    Inherits Page
    Implements IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then

            Try
                Dim pFilterBO As New cInbound.Proxy
                ' The instance getProxyConfiguration returns replaces the first one, which serves
                ' only to make the call.
                pFilterBO = pFilterBO.getProxyConfiguration()
                cbInboundGateway.Checked = pFilterBO.InboundMX
                txtAmount.Text = pFilterBO.MaxMailNumber
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try

        End If
    End Sub

    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim pFilterBO As New cInbound.Proxy
        pFilterBO.InboundMX = cbInboundGateway.Checked
        ' CInt throws on empty, non-numeric or out-of-range text. The message is shown and save
        ' is not reached.
        Try
            pFilterBO.MaxMailNumber = CInt(txtAmount.Text)
        Catch ex As Exception
            lblError.Text = ex.Message
            Exit Sub
        End Try
        pFilterBO.save()

    End Sub
End Class
