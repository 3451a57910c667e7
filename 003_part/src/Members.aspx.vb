' Shows outbound member names from cOutbound.Outbound in the GVMember grid, one row per name in a
' single Filtername column. The grid is built on first load, and each page change rebuilds the
' full list from a fresh fetch.
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Partial Class SMTPOUT_Members
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            FillGrid()
        End If
    End Sub

    ''' <summary>Binds the grid's current page with the outbound members.</summary>
    Private Sub FillGrid()
        Dim cOutbound As cOutbound.Outbound

        Try
            Dim dtResults As New DataTable
            Dim dsResults As New DataSet
            Dim dcResults As DataColumn
            Dim drResults As DataRow

            dcResults = New DataColumn("Filtername")
            dtResults.Columns.Add(dcResults)

            cOutbound = New cOutbound.Outbound()


            ' Names are added in the order getOutboundMembers returns them; an empty result binds
            ' a grid with no rows.
            For Each FilterName As String In cOutbound.getOutboundMembers
                drResults = dtResults.NewRow()
                drResults.Item(0) = FilterName.ToString()
                dtResults.Rows.Add(drResults)
            Next

            dsResults.Tables.Add(dtResults)
            GVMember.DataSource = dsResults.Tables(0)
            GVMember.DataBind()
        Catch ex As Exception
            ' Any failure while fetching or binding skips the rest of the bind and shows only the
            ' exception message.
            lblError.Text = ex.Message
        End Try
    End Sub

    Protected Sub GVMember_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVMember.Sorting
    End Sub

    Protected Sub GVMember_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVMember.PageIndexChanging
        ' The new index must be set before FillGrid, because DataBind uses it to choose which page
        ' of the rebuilt rows to display.
        GVMember.PageIndex = e.NewPageIndex
        FillGrid()
    End Sub

End Class
