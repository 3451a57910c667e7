Imports System.Web.UI.WebControls
Imports System.Web.UI

''' <summary>
''' Code-behind of ~/SMTPOUT/Filter.aspx, the outbound twin of SMTPIN_Filter: the plugin filters of
''' the outbound gateway. The settings controls below the grid have no data source.
''' </summary>
Partial Public Class SMTPOUT_Filter
    Inherits System.Web.UI.Page

    Protected WithEvents GVPlugin As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ddlSPAM As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlNoSPAM As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents cbSendSpam As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ddlSchwelle As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents CBLOptions As Global.System.Web.UI.WebControls.CheckBoxList
    Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Infomessage As Global.System.Web.UI.WebControls.Label
    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu

#Region "Init"

    ''' <summary>
    ''' The grid is bound only on the first request. Postbacks keep it from view state, and the
    ''' paging handler binds it again.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            FillGrid()
        End If
    End Sub

    ''' <summary>Binds the grid's current page from Outbound\Filterconfig.xml and ticks the active filters.</summary>
    Private Sub FillGrid()
        ' Any failure while reading or binding is shown in lblError instead of ending the request.
        Try
            Dim gvRow As GridViewRow
            Dim dt As New DataTable
            Dim ds As New DataSet
            Dim bc As DataColumn = New DataColumn("Filtername")
            dt.Columns.Add(bc)
            ' The Beschreibung column is filled with each item's Filtertype.
            bc = New DataColumn("Beschreibung")
            dt.Columns.Add(bc)
            Dim plugin As New cPlugin.Pluginlist
            Dim dr As DataRow
            ' The empty Pluginlist is replaced by the list that getOutboundPluginConfiguration
            ' returns.
            plugin = plugin.getOutboundPluginConfiguration()
            For Each item As cPlugin.PluginItem In plugin
                dr = dt.NewRow
                dr.Item(0) = item.Filtername
                dr.Item(1) = item.Filtertype
                dt.Rows.Add(dr)
            Next
            ds.Tables.Add(dt)
            GVPlugin.DataSource = ds.Tables(0)
            GVPlugin.DataBind()

            ' Rows are matched by comparing the text of cell 1 with Filtername, and the Check box
            ' in cell 0 is then set. GVPlugin.Rows holds only the current page, so filters on
            ' other pages get their ticks when that page is bound.
            For Each item As cPlugin.PluginItem In plugin
                For Each gvRow In GVPlugin.Rows
                    If gvRow.Cells(1).Text = item.Filtername Then
                        CType(gvRow.Cells(0).FindControl("Check"), CheckBox).Checked = item.Filteractive
                    End If
                Next
            Next
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub
#End Region

#Region "GridView"
    Protected Sub GVPlugin_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles GVPlugin.PageIndexChanging

        ' PageIndex has to be set before FillGrid, because FillGrid reads the configuration again
        ' and DataBind then shows the new page.
        GVPlugin.PageIndex = e.NewPageIndex
        FillGrid()
    End Sub
#End Region
End Class
