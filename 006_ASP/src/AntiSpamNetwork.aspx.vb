' Shows the public keyword list in the GVSperr grid, one row per keyword, with its text under Name
' and its Propability under Wahrscheinlichkeit. Page_Load fills and binds the grid only on the
' first request. On paging, GVSperr_PageIndexChanging sets the new index and rebinds from
' BuildKeywordTable, which rebuilds the same table. An exception in either path puts its message
' in lblError instead.
Imports System.Data.SqlClient
Imports System.Data
Imports PelraVo


Partial Public Class SMTPOUT_Sperrwoerter
    Inherits System.Web.UI.Page


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then
            Dim listTable As New DataTable
            Dim Reportset As New DataSet
            Dim col As DataColumn
            Dim row As DataRow

            Try


                Dim reader As System.Xml.XmlReader
                reader = New System.Xml.XmlTextReader(Globals.getServerpath() + "VisendoMCSFilters.XML")

                col = New DataColumn("Name")
                listTable.Columns.Add(col)

                col = New DataColumn("Wahrscheinlichkeit")
                listTable.Columns.Add(col)


                ' The new instance serves only to call getPublicKeywordlist, whose result replaces
                ' it.
                Dim filters As New cFilter.Keywordlist
                filters = filters.getPublicKeywordlist


                ' Each record, transfer each field of the record
                For Each keyword As cFilter.Keyword In filters

                    ' Cells are set by position, so 0 and 1 must follow the order the columns were
                    ' added.
                    row = listTable.NewRow
                    row(0) = keyword.Keyword
                    row(1) = keyword.Propability


                    listTable.Rows.Add(row)
                Next


                Reportset.Tables.Add(listTable)

                GVSperr.DataSource = Reportset.Tables(0)
                GVSperr.DataBind()


            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End If



    End Sub

    Protected Sub GVSperr_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVSperr.Sorting

    End Sub

    Protected Sub GVSperr_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVSperr.PageIndexChanging
        ' The index is set before DataBind so the grid renders the requested page.
        GVSperr.PageIndex = e.NewPageIndex  'NewPageIndex
        Try
            GVSperr.DataSource = BuildKeywordTable()
            GVSperr.DataBind()
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same two-column table as Page_Load; an empty list gives columns and no rows.
    ''' </summary>
    Private Function BuildKeywordTable() As DataTable
        Dim listTable As New DataTable
        listTable.Columns.Add(New DataColumn("Name"))
        listTable.Columns.Add(New DataColumn("Wahrscheinlichkeit"))
        Dim filters As New cFilter.Keywordlist
        filters = filters.getPublicKeywordlist
        For Each keyword As cFilter.Keyword In filters
            Dim row As DataRow = listTable.NewRow
            row(0) = keyword.Keyword
            row(1) = keyword.Propability
            listTable.Rows.Add(row)
        Next
        Return listTable
    End Function


End Class
