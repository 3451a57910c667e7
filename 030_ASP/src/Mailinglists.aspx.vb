' Binds the account's mailing lists to GVMailingList on the first load and again whenever the grid
' changes page, and shows any exception's message in lblError.
Imports Domaindetail
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Class Mailinglists
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Binds only on the first request; on postbacks the grid restores its rows from view
        ' state.
        If Page.IsPostBack = False Then
            Try
                Dim account As New cAccount()

                GVMailingList.DataSource = account.getMailingList()
                GVMailingList.DataBind()
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try

        End If
    End Sub

    Protected Sub GVMailingList_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVMailingList.Sorting

    End Sub

    Protected Sub GVMailingList_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVMailingList.PageIndexChanging
        ' The new index is set before rebinding so that DataBind shows the requested page; each
        ' time, a fresh cAccount fetches the whole list.
        GVMailingList.PageIndex = e.NewPageIndex
        Try
            Dim account As New cAccount()

            GVMailingList.DataSource = account.getMailingList()
            GVMailingList.DataBind()
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub
End Class
