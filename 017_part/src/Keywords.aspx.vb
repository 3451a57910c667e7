''' <summary>
''' Shows the keywords of cFilter's public keyword list, each with its probability, in a paged grid.
''' FillGrid copies the list into a two-column table and binds it to GVSperr. Page_Load calls it on
''' the first request, and GVSperr_PageIndexChanging calls it after setting the new page. Errors
''' show as text in lblError.
''' </summary>
Public Class SMTPOUT_Sperrwoerter
    Inherits System.Web.UI.Page

    Protected WithEvents btnGlobal As System.Web.UI.WebControls.Button
    Protected WithEvents btnExtern As System.Web.UI.WebControls.Button
    Protected WithEvents GVSperr As System.Web.UI.WebControls.GridView
    Protected WithEvents txtWhite As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtPercent As System.Web.UI.WebControls.TextBox
    Protected WithEvents btnInsert As System.Web.UI.WebControls.Button
    Protected WithEvents btnDelete As System.Web.UI.WebControls.Button
    Protected WithEvents lblError As System.Web.UI.WebControls.Label

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Page_Load fills the grid only on the first request; a page change reloads the list in
        ' GVSperr_PageIndexChanging.
        If Page.IsPostBack = False Then
            FillGrid()
        End If
    End Sub

    ''' <summary>Binds the grid's current page with the public keyword list.</summary>
    Private Sub FillGrid()
        Dim dt As DataTable = New DataTable()
        Dim ds As DataSet = New DataSet()
        Try
            Dim thereader As System.Xml.XmlReader = New System.Xml.XmlTextReader(Globals.getServerpath + "LanmetorMCSFilters.XML")
            ' Rows are filled by position: row(0) goes to "Name" and row(1) to
            ' "Wahrscheinlichkeit", so any change to the column order must match.
            Dim col As DataColumn = New DataColumn("Name")
            dt.Columns.Add(col)
            col = New DataColumn("Wahrscheinlichkeit")
            dt.Columns.Add(col)

            Dim kwl As cFilter.Keywordlist = New cFilter.Keywordlist()
            kwl = kwl.getPublicKeywordlist()

            ' An empty list still binds a grid with its columns and no rows.
            For Each k As cFilter.Keyword In kwl
                Dim row As DataRow = dt.NewRow
                row(0) = k.Keyword
                row(1) = k.Propability
                dt.Rows.Add(row)
            Next

            ds.Tables.Add(dt)
            GVSperr.DataSource = ds.Tables(0)
            GVSperr.DataBind()

        Catch ex As Exception
            ' The grid is not rebound on failure.
            lblError.Text = ex.Message()
        End Try
    End Sub


    Protected Sub GVSperr_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVSperr.Sorting

    End Sub

    Protected Sub GVSperr_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVSperr.PageIndexChanging
        ' PageIndex must be set before FillGrid rebinds, or the old page would show.
        GVSperr.PageIndex = e.NewPageIndex
        FillGrid()
    End Sub
End Class
