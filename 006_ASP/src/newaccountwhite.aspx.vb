' Shows the whitelist in the GVWhite grid as Name and Email columns. Page_Load builds a DataTable
' from cWhitelist.getWhitelist() and binds it on the first request only. The paging handler
' rebuilds and rebinds the same table for the new page. If an exception occurs, its message is
' shown in lblError.
Imports System.Data.DataSet

Partial Public Class newaccountwhite

    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks skip this block, so the grid keeps its rows from view state until a handler
        ' rebinds it.
        If (Not Page.IsPostBack) Then
            Dim myWhiteList As New cWhitelist()
            Try
                Dim dt As New DataTable()
                Dim dr As DataRow
                Dim ds As New DataSet()

                Dim col As DataColumn

                col = New DataColumn("Name")
                dt.Columns.Add(col)

                col = New DataColumn("Email")
                dt.Columns.Add(col)

                ' Each WhitelistEntry becomes one row, with Name in column 0 and Email in column
                ' 1. An empty whitelist binds an empty grid.
                For Each element As WhitelistEntry In myWhiteList.getWhitelist()
                    dr = dt.NewRow()

                    dr(0) = element.Name
                    dr(1) = element.Email
                    dt.Rows.Add(dr)
                Next
                ds.Tables.Add(dt)
                ' The DataSet only wraps the table, so Tables(0) is the same dt built above.
                GVWhite.DataSource = ds.Tables(0)
                GVWhite.DataBind()
            Catch ex As Exception
                Me.lblError.Text = ex.Message
            End Try


        End If
    End Sub

    Protected Sub GVWhite_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVWhite.Sorting
    End Sub

    Protected Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsert.Click

    End Sub

    Protected Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

    End Sub

    Protected Sub GVWhite_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVWhite.PageIndexChanging
        ' The new index is set before the rebind so that DataBind renders the requested page. The
        ' grid has no data source control, so the whitelist is read again on every page change.
        GVWhite.PageIndex = e.NewPageIndex
        Dim myWhiteList As New cWhitelist()
        Try
            Dim dt As New DataTable()
            dt.Columns.Add(New DataColumn("Name"))
            dt.Columns.Add(New DataColumn("Email"))
            For Each element As WhitelistEntry In myWhiteList.getWhitelist()
                Dim dr As DataRow = dt.NewRow()
                dr(0) = element.Name
                dr(1) = element.Email
                dt.Rows.Add(dr)
            Next
            GVWhite.DataSource = dt
            GVWhite.DataBind()
        Catch ex As Exception
            Me.lblError.Text = ex.Message
        End Try
    End Sub

End Class
