' Builds a numbered table of keywords from the learning list's good list and shows it in the
' GVGood grid, with the row total in lblNumber. Page_Load fills the table, Page_LoadComplete binds
' it, and Page_PreRender calls save on the list. Errors from loading or saving are shown in
' lblError.
Imports PelraVo

Partial Class SpamFilter_LearningList
    Inherits System.Web.UI.Page

    Dim List As New cTraining.Learning.Learninglists()
    Dim table As DataTable = New DataTable()
    Dim dataset As New DataSet()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Dim i As Integer = 0
        Dim dc As DataColumn
        Dim row As DataRow
        Try
            If Not Page.IsPostBack Then
                ' GetLearningList runs only on the first request; on postbacks the loop reads
                ' LoadGoodList without it.
                List.GetLearningList()
            End If

            ' Create columns for the DataTable.
            dc = New DataColumn("Nr.")
            table.Columns.Add(dc)
            dc = New DataColumn("Keyword")
            table.Columns.Add(dc)
            dc = New DataColumn("Wahrscheinlichkeit")
            table.Columns.Add(dc)
            dc = New DataColumn("Anzahl")
            table.Columns.Add(dc)

            For Each item As MSPAMKEYWORD In List.LoadGoodList
                ' i is both the one-based row number and, after the loop, the total; an empty list
                ' gives 0.
                i += 1
                row = table.NewRow()
                row(0) = i
                row(1) = item.word
                row(2) = item.probability
                row(3) = item.count
                ' Add the row to the DataTable.
                table.Rows.Add(row)
            Next
            ' If an exception occurs earlier, the dataset stays empty and Page_LoadComplete skips
            ' binding.
            dataset.Tables.Add(table)
            lblNumber.Text = i

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try

    End Sub

    Protected Sub Page_LoadComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LoadComplete
        If dataset.Tables.Count > 0 Then
            Me.GVGood.DataSource = dataset.Tables(0)
            Me.GVGood.DataBind()
        End If
    End Sub


    Protected Sub GVTraining_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVGood.Sorting
    End Sub

    Protected Sub GVTraining_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVGood.PageIndexChanging
        ' Grid postback events run before LoadComplete, so the binding there uses the new page
        ' index.
        GVGood.PageIndex = e.NewPageIndex
    End Sub

    Protected Sub Page_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreRender
        Try
            ' Runs on every request, after the grid is bound.
            List.save()
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub


End Class
