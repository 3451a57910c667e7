' Lists the keywords returned by the learning list's bad list in a grid, with their probability
' and count. Page_Load rebuilds the four-column table on every request and adds it to the dataset.
' Page_LoadComplete binds the grid only when that table exists, so an error before the add shows
' just the error message.
Imports System.Web.UI
Imports System.Data
Imports System.Web.UI.WebControls
Imports cTraining.Learning
Imports Microsoft.VisualBasic
Imports PelraVo

Partial Public Class SpamFilter_badkeylist
    Inherits System.Web.UI.Page

    Dim table As New DataTable()
    Dim dataset As New DataSet()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim Numrows As Int32
        Dim Row As DataRow
        Dim learning As Learninglists
        Dim MSpam As PelraVo.MSPAMKEYWORD
        Try
            learning = New Learninglists
            learning.GetLearningList()
            Dim coladresses As DataColumn = New DataColumn("Nr.")
            table.Columns.Add(coladresses)

            coladresses = New DataColumn("Keyword")
            table.Columns.Add(coladresses)

            coladresses = New DataColumn("Wahrscheinlichkeit")
            table.Columns.Add(coladresses)

            coladresses = New DataColumn("Anzahl")
            table.Columns.Add(coladresses)

            For Each MSpam In learning.LoadBadList()
                ' Numrows starts at zero, so the first keyword is numbered 1 and the final value
                ' equals the row count.
                Numrows += 1
                Row = table.NewRow
                Row.Item(0) = Numrows
                Row.Item(1) = MSpam.word
                Row.Item(2) = MSpam.probability
                Row.Item(3) = MSpam.count
                table.Rows.Add(Row)
            Next MSpam
            dataset.Tables.Add(table)
            ' With an empty bad list, no rows are added and the label shows 0.
            lblNumber.Text = Numrows
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try

    End Sub
    Protected Sub Page_LoadComplete(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LoadComplete
        ' Tables stays empty only when Page_Load failed before adding the table.
        If dataset.Tables.Count = 0 Then Return
        GVBad.DataSource = dataset.Tables(0)
        GVBad.DataBind()
    End Sub

    Protected Sub GVTraining_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs) Handles GVBad.Sorting

    End Sub

    Protected Sub GVTraining_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles GVBad.PageIndexChanging
        ' Postback events run between Load and LoadComplete, so the binding in Page_LoadComplete
        ' already uses this new page index.
        GVBad.PageIndex = e.NewPageIndex
    End Sub
End Class
