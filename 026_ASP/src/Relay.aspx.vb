' Shows the outbound relay settings when the page first loads. It reads an Outbound configuration
' object, selects the first or second cblRelay item based on its allowIPS flag, and adds each
' Allowed_Computers string to lbIps in order. Postbacks leave these controls to view state.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.SessionState
Imports System.Web.UI.Page
Imports System.Web.Security


Public Class Relay
    Inherits Page
    Implements System.Web.SessionState.IRequiresSessionState
    Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton4 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton5 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton6 As Global.System.Web.UI.WebControls.LinkButton


    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Filling the controls only on the first request keeps postbacks from adding every address
        ' to lbIps again and from resetting the user's relay choice.
        If (Not Page.IsPostBack) Then
            Dim OutboundConfig As New cOutbound.Outbound
            OutboundConfig = OutboundConfig.getOutboundConfiguration

            ' cblRelay needs at least two items: item 0 is selected when allowIPS is True, item 1
            ' otherwise.
            If OutboundConfig.allowIPS = True Then
                cblRelay.Items(0).Selected = True
            Else
                cblRelay.Items(1).Selected = True
            End If

            Dim strAllowedComputer As String
            For Each strAllowedComputer In OutboundConfig.Allowed_Computers
                lbIps.Items.Add(strAllowedComputer.ToString)
            Next

    
        End If

    End Sub

    Protected Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click

    End Sub

    Protected Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

    End Sub

    Protected Sub btnDNS_Click(sender As Object, e As EventArgs) Handles btnDNS.Click

    End Sub
End Class
