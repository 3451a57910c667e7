' Code-behind for an ASP.NET page that displays a GridView and handles its paging. The page
' implements IRequiresSessionState, and its controls are declared as WithEvents fields that the
' page markup fills in.
Imports System.Drawing.Drawing2D
Imports Visendo.Bayesian.Classifier

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class training
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents GVTraining As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents Button2 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Button3 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Button4 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Button5 As Global.System.Web.UI.WebControls.Button

    Protected Sub GVTraining_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVTraining.Sorting

    End Sub

    Protected Sub GVTraining_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVTraining.PageIndexChanging
        ' Copying the requested index moves the grid; without it, a pager click would leave the
        ' current page in place.
        GVTraining.PageIndex = e.NewPageIndex
    End Sub

End Class
