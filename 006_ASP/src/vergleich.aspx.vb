' Builds a grid of spam-filter words that occur in both the good and the bad learning lists,
' showing each word's count and probability from each list. On the first request and on every page
' change, the two lists are loaded and matched by compareLists, and the result is bound to
' GVVergleich. The two delete buttons take the words from the grid's current rows, join them with
' spaces, and pass them to RemoveFromList tagged "GOOD" or "BAD".
Imports cTraining
Imports PelraVo
Imports System.Text
Imports System.Web.UI.WebControls

Partial Class SpamFilter_vergleich
    Inherits System.Web.UI.Page
    Private List As New cTraining.Learning.Learninglists
    Private Learning As New CLearningFilterMgr

    ''' <summary>
    ''' Handles the sort event without reordering, so the grid keeps the order that compareLists
    ''' produced.
    ''' </summary>
    Protected Sub GVVergleich_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVVergleich.Sorting
    End Sub

    Protected Sub GVVergleich_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVVergleich.PageIndexChanging
        ' The table is not kept between requests, so it is rebuilt and rebound for the new page.
        GVVergleich.PageIndex = e.NewPageIndex
        GVVergleich.DataSource = compareLists(List.LoadGoodList, List.LoadBadList)
        GVVergleich.DataBind()
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Postbacks skip this block, so the grid is filled only on the first request and by the
        ' paging handler.
        If Me.Page.IsPostBack = False Then
            List.GetLearningList()
            GVVergleich.DataSource = compareLists(List.LoadGoodList, List.LoadBadList)
            GVVergleich.DataBind()
        End If
    End Sub

    ''' <summary>
    ''' Compares every good entry with every bad entry. For example, a good list with "win" twice
    ''' and a bad list with "win" once gives two "win" rows.
    ''' </summary>
    Private Function compareLists(ByVal goodList, ByVal badList) As DataTable
        Dim dtCompareTable As New DataTable()
        Dim dcColumn As DataColumn
        Dim drRow As DataRow
        Dim List As New List(Of MSPAMKEYWORD)

        Dim goodWord As MSPAMKEYWORD
        Dim badWord As MSPAMKEYWORD
        'Neue Tabelle erstellen, die das Ergbnis enthaellt.
        'Spalten fuer die Tabelle erstellen
        dcColumn = New DataColumn("Sperrwort")
        dtCompareTable.Columns.Add(dcColumn)
        dcColumn = New DataColumn("GOOD#")
        dtCompareTable.Columns.Add(dcColumn)
        dcColumn = New DataColumn("BAD#")
        dtCompareTable.Columns.Add(dcColumn)
        dcColumn = New DataColumn("GOOD%")
        dtCompareTable.Columns.Add(dcColumn)
        dcColumn = New DataColumn("BAD%")
        dtCompareTable.Columns.Add(dcColumn)
        For Each goodWord In goodList
            For Each badWord In badList
                If goodWord.word = badWord.word AndAlso goodWord.word <> Nothing Then
                    drRow = dtCompareTable.NewRow()
                    drRow(0) = goodWord.word
                    drRow(1) = goodWord.count
                    drRow(2) = badWord.count
                    drRow(3) = goodWord.probability
                    drRow(4) = badWord.probability
                    dtCompareTable.Rows.Add(drRow)
                End If
            Next
        Next
        Return dtCompareTable
    End Function

    Protected Sub btnDeleteWhite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteWhite.Click
        Dim rowNew As GridViewRow
        Dim sbNewList As New StringBuilder
        For Each rowNew In GVVergleich.Rows
            ' Cell text is HTML-encoded when rendered, so it is decoded back to the stored word.
            sbNewList.Append(Server.HtmlDecode(rowNew.Cells(0).Text) + " ")
        Next
        ' GVVergleich.Rows holds only the rows of the page being shown.
        Learning.RemoveFromList(sbNewList.ToString, "GOOD")
    End Sub

    Protected Sub btnDeleteBlack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteBlack.Click
        Dim rowNew As GridViewRow
        Dim sbNewList As New StringBuilder
        For Each rowNew In GVVergleich.Rows
            sbNewList.Append(Server.HtmlDecode(rowNew.Cells(0).Text) + " ")
        Next
        Learning.RemoveFromList(sbNewList.ToString, "BAD")
    End Sub
End Class
