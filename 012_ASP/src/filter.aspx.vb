' Shows the inbound plugin list in a paged grid and loads the inbound proxy settings into a
' threshold drop-down and a checkbox list. On first load the page fills the grid, then maps the
' proxy's aggressivity and boolean flags onto those controls; paging only rebinds the grid.
' FillGrid reads the plugin configuration afresh on each call, binds names and types, then ticks
' each row's checkbox from the matching plugin's active flag. Errors are shown as the exception
' message in lblError.
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Class SMTPIN_Filter
    Inherits System.Web.UI.Page

#Region "Variablen"

#End Region

#Region "Init"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only on the first request, so a postback doesn't reset selections the user has changed.
        If Not Page.IsPostBack Then
            Try
                FillGrid()
                Dim inboundProxy As New cInbound.Proxy
                inboundProxy.getProxyConfiguration()
                ' Aggressivity maps in steps of 25 onto indices 0 to 4, e.g. 75 selects index 3;
                ' any other value leaves the default selection.
                Select Case inboundProxy.Aggressivity
                    Case 0
                        ddlSchwelle.SelectedIndex = 0
                    Case 25
                        ddlSchwelle.SelectedIndex = 1
                    Case 50
                        ddlSchwelle.SelectedIndex = 2
                    Case 75
                        ddlSchwelle.SelectedIndex = 3
                    Case 100
                        ddlSchwelle.SelectedIndex = 4
                End Select

                With inboundProxy
                    ' Each flag is tied to a fixed item position, so reordering the CBLConfig
                    ' items breaks the mapping; flags only tick items and never clear them.
                    If .Attachmentextract Then CBLConfig.Items(5).Selected = True
                    If .Ignorehtmltags Then CBLConfig.Items(4).Selected = True
                    If .Learnblocked Then CBLConfig.Items(2).Selected = True
                    If .Learnfriends Then CBLConfig.Items(1).Selected = True
                    If .Learnresend Then CBLConfig.Items(3).Selected = True
                    If .Sendspam Then CBLConfig.Items(0).Selected = True
                End With
            Catch ex As Exception
                lblError.Text = ex.Message
            End Try
        End If
    End Sub
#End Region


#Region "GridView"
    Protected Sub GVPlugin_Sorting(sender As Object, e As GridViewSortEventArgs) Handles GVPlugin.Sorting

    End Sub
    Protected Sub GVPlugin_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles GVPlugin.PageIndexChanging

        ' Set before rebinding so DataBind renders the new page and the tick loop below sees that
        ' page's rows.
        GVPlugin.PageIndex = e.NewPageIndex
        Try
            FillGrid()
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    ''' <summary>Binds the grid's current page with the inbound plugins and ticks the active ones.</summary>
    Private Sub FillGrid()
        Dim gvRow As GridViewRow
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim bc As DataColumn = New DataColumn("Filtername")
        dt.Columns.Add(bc)
        bc = New DataColumn("Beschreibung")
        dt.Columns.Add(bc)
        Dim plugin As New cPlugin.Pluginlist
        Dim dr As DataRow
        plugin = plugin.getInboundPluginConfiguration()
        For Each item As cPlugin.PluginItem In plugin
            dr = dt.NewRow
            dr.Item(0) = item.Filtername
            ' The Beschreibung column is filled from the plugin's type.
            dr.Item(1) = item.Filtertype
            dt.Rows.Add(dr)
        Next
        ds.Tables.Add(dt)
        GVPlugin.DataSource = ds.Tables(0)
        GVPlugin.DataBind()

        ' Only rows of the current page exist, so plugins on other pages get their ticks when
        ' those pages are bound; the second cell holds the name.
        For Each item As cPlugin.PluginItem In plugin
            For Each gvRow In GVPlugin.Rows
                If gvRow.Cells(1).Text = item.Filtername Then
                    ' A row lacking a Check control throws here, and the callers show that message
                    ' in lblError.
                    CType(gvRow.Cells(0).FindControl("Check"), CheckBox).Checked = item.Filteractive
                End If
            Next
        Next
    End Sub
#End Region
End Class
