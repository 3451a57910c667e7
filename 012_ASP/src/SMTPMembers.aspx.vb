' Lists inbound SMTP member names in a paged grid. On the first request, Page_Load calls FillGrid,
' which builds a one-column table from the strings returned by
' cInbound.SMTPServer.getInboundMembers and binds it to GVMember. When the user changes page, the
' paging handler stores the new index and calls FillGrid again, so the member list is fetched anew
' on each page change. Load errors appear in lblError instead of being thrown.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Security
Imports System.Web.Security


Public Class SMTPMembers
    Inherits System.Web.UI.Page

    Protected WithEvents GVMember As System.Web.UI.WebControls.GridView
    Protected WithEvents txtInserts As System.Web.UI.WebControls.TextBox
    Protected WithEvents btnNew As System.Web.UI.WebControls.Button
    Protected WithEvents btnEdit As System.Web.UI.WebControls.Button
    Protected WithEvents btnImport As System.Web.UI.WebControls.Button
    Protected WithEvents btnDelete As System.Web.UI.WebControls.Button
    Protected WithEvents lblError As System.Web.UI.WebControls.Label
    Protected WithEvents MainMenu As System.Web.UI.WebControls.Menu
    Protected WithEvents LinkButton1 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton2 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton3 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton4 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton5 As System.Web.UI.WebControls.LinkButton
    Protected WithEvents LinkButton6 As System.Web.UI.WebControls.LinkButton

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Postbacks skip this call, so a rebuild of the grid on postback happens only in the
        ' paging handler.
        If Not Page.IsPostBack Then
            FillGrid()
        End If
    End Sub

    ''' <summary>Binds the grid's current page with the inbound members.</summary>
    Private Sub FillGrid()
        ' Any exception, including one from getInboundMembers, ends up here, and the grid keeps
        ' whatever it was last bound to.
        Try
            Dim oDatatable As New DataTable
            Dim oDataColumn As DataColumn
            Dim oDataRow As DataRow
            Dim oDataSet As DataSet
            oDataSet = New DataSet
            ' Each member string is written into this single column through index 0 below.
            oDataColumn = New DataColumn("Filtername")
            oDatatable.Columns.Add(oDataColumn)

            Dim members As cInbound.SMTPServer = New cInbound.SMTPServer
            For Each currentMem As String In members.getInboundMembers()
                oDataRow = oDatatable.NewRow()
                oDataRow(0) = currentMem.ToString()
                oDatatable.Rows.Add(oDataRow)
            Next
            oDataSet.Tables.Add(oDatatable)
            GVMember.DataSource = oDataSet.Tables(0)
            GVMember.DataBind()

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    Protected Sub GVMember_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVMember.Sorting
    End Sub

    Protected Sub GVMember_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVMember.PageIndexChanging
        ' The index must be set before FillGrid calls DataBind so the requested page is rendered.
        ' For example, clicking page 3 gives a NewPageIndex of 2.
        GVMember.PageIndex = e.NewPageIndex
        FillGrid()
    End Sub

End Class
