' Shows blacklist entries from cBlacklist as a two-column grid of name and e-mail.
' RadioButtonList1 chooses between the own list and the public list. Page_Load builds a fresh
' table and binds it on every request. The paging handler only changes the page index and rebinds,
' using the data source Page_Load set earlier in the same request. Errors while reading or binding
' are shown in lblError rather than propagated.
Imports cBlacklist

Public Class newaccountblack
    Inherits System.Web.UI.Page

    Protected WithEvents RadioButtonList1 As Global.System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents GVBlack As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtMail As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnInsert As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnDelete As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Infomessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu
    Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton4 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton5 As Global.System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton6 As Global.System.Web.UI.WebControls.LinkButton

    ''' <summary>
    ''' The grid is filled on every request, including postbacks, so it follows the selected list.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim list As New cBlacklist
        Dim row As Data.DataRow
        Dim table As New Data.DataTable
        Dim myDataSet As New Data.DataSet
        Dim myColumn As Data.DataColumn

        Try


            ' Columns are added by name but rows are filled by index, so Name must stay at index 0
            ' and Email at index 1.
            myColumn = New Data.DataColumn("Name")
            table.Columns.Add(myColumn)

            myColumn = New Data.DataColumn("Email")
            table.Columns.Add(myColumn)

            ' Only index 0 selects the own list; any other index, including -1 when nothing is
            ' selected, shows the public list. A page without the list (SMTPIN) shows the own list.
            If (RadioButtonList1 Is Nothing OrElse RadioButtonList1.SelectedIndex = 0) Then

                For Each Entry As BlacklistEntry In list.getBlacklist

                    row = table.NewRow
                    row.Item(0) = Entry.Name
                    row.Item(1) = Entry.Email

                    table.Rows.Add(row)
                Next
            Else

                For Each Entry As BlacklistEntry In list.getPublicBlacklist

                    row = table.NewRow
                    row.Item(0) = Entry.Name
                    row.Item(1) = Entry.Email

                    table.Rows.Add(row)
                Next

            End If

            ' The table is wrapped in a DataSet, and Tables(0) below reads back this same table.
            myDataSet.Tables.Add(table)

            GVBlack.DataSource = myDataSet.Tables(0)
            GVBlack.DataBind()

        Catch ex As Exception
            ' Only the message is shown and the exception is not rethrown, so the rest of the page
            ' still renders.
            lblError.Text = ex.Message
        End Try
    End Sub

    Protected Sub GVBlack_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVBlack.Sorting

    End Sub

    Protected Sub btnInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInsert.Click

    End Sub

    Protected Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click

    End Sub

    ''' <summary>
    ''' Postback events run after Load, so DataSource still holds the table Page_Load just bound.
    ''' Setting PageIndex and calling DataBind again is enough to show the requested page.
    ''' </summary>
    Protected Sub GVBlack_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVBlack.PageIndexChanging
        GVBlack.PageIndex = e.NewPageIndex
        GVBlack.DataBind()

    End Sub

End Class
