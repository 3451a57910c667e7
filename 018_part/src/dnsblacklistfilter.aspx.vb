' On the first request, reads the DNS blacklist filter settings from the plugin configuration,
' copies them into a five-column table and binds it to the grid, with any error message shown in a
' label. Paging only records the requested page index.
Partial Public Class SpamFilter_DNSBlacklistFilter
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim TblDNSBL As New DataTable
            Dim RowDNSBL As DataRow
            Dim ClmTmp As DataColumn
            Dim DS_DNSBL As New DataSet

            ' Rows are filled by column index 0 to 4 below, so this column order must match those
            ' assignments.
            ClmTmp = New DataColumn("Aktiv", GetType(Boolean))
            TblDNSBL.Columns.Add(ClmTmp)

            ClmTmp = New DataColumn("Name")
            TblDNSBL.Columns.Add(ClmTmp)

            ClmTmp = New DataColumn("Domäne")
            TblDNSBL.Columns.Add(ClmTmp)

            ClmTmp = New DataColumn("URL")
            TblDNSBL.Columns.Add(ClmTmp)

            ClmTmp = New DataColumn("Beschreibung")
            TblDNSBL.Columns.Add(ClmTmp)

            Try
                Dim DNSBL As New cPlugin.PluginConfiguration.DNSBLFilter()
                DNSBL = DNSBL.getDNSBLFilterConfiguration()

                ' The Name array sets the row count, and the other arrays are read at the same
                ' index. If one is shorter, the exception goes to the catch and the grid stays
                ' unbound.
                For i As Integer = 0 To DNSBL.Name.Length - 1
                    RowDNSBL = TblDNSBL.NewRow

                    RowDNSBL(0) = DNSBL.Active(i)
                    RowDNSBL(1) = DNSBL.Name(i)
                    RowDNSBL(2) = DNSBL.Domain(i)
                    RowDNSBL(3) = DNSBL.URL(i)
                    RowDNSBL(4) = DNSBL.Comment(i)

                    TblDNSBL.Rows.Add(RowDNSBL)
                Next

                DS_DNSBL.Tables.Add(TblDNSBL)

                GVFilter.DataSource = DS_DNSBL.Tables(0)
                GVFilter.DataBind()
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End If
    End Sub

    Protected Sub GVFilter_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVFilter.Sorting

    End Sub

    Protected Sub GVFilter_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVFilter.PageIndexChanging
        ' Stores the new index without binding the grid again.
        GVFilter.PageIndex = e.NewPageIndex()
    End Sub
End Class
