' This page edits one account's spam-filter settings; the account is chosen by the "name" query
' string together with Session("Index"). On first load it builds a tab menu to the account's other
' configuration pages, binds the plugin grid, and copies the stored account values into the
' threshold dropdown and a checkbox list. On every request it enables or disables those controls
' from the global advanced-settings flag. Saving reloads the account, copies the control state
' back with the same mapping, and persists it.
Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Class newaccountfilter
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim a As cGlobalFilterSettings.GlobalFilterSettings
        Try
            If Not Page.IsPostBack Then
                Dim menuItems As MenuItemCollection

                menuItems = MainMenu.Items
                ' Each link appends the current "name" query string, so every tab works on the
                ' same account.
                menuItems.Add(New MenuItem("Allgemein", "", "", "~/Konto/Accountconfig.aspx?name=" + Request.QueryString("name")))
                menuItems.Add(New MenuItem("Zeitplanung", "", "", "~/Konto/accountzeit.aspx?name=" + Request.QueryString("name")))
                menuItems.Add(New MenuItem("Filter", "", "", "~/Konto/accountfilter.aspx?name=" + Request.QueryString("name")))
                menuItems.Add(New MenuItem("Whitelist", "", "", "~/Konto/Whitelist.aspx?name=" + Request.QueryString("name")))
                menuItems.Add(New MenuItem("Blacklist", "", "", "~/Konto/blacklist.aspx?name=" + Request.QueryString("name")))
                menuItems.Add(New MenuItem("RSS", "", "", "~/Konto/accountrss.aspx?name=" + Request.QueryString("name")))
                menuItems = Nothing

                ' Index 2 is the "Filter" item added above, which marks this page as the active
                ' tab.
                MainMenu.Items(2).Selected = True

                ' The grid is bound here only on first load. After that it keeps its view state,
                ' and paging rebinds it through GVPlugins_PageIndexChanging.
                FillGrid()

                'load data from database
                Dim account As cAccount

                account = New cAccount


                account = account.getAccount(Request.QueryString("name"), Session("Index"))

                ' Aggressivity is stored as a percentage in steps of 25, so the dropdown index
                ' equals the value divided by 25; for example, 75 selects index 3. Any other value
                ' leaves the dropdown's default selection.
                Select Case account.Aggressivity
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

                ' Each setting has a fixed position in CBLConfig (for example, Sendspam is 0 and
                ' Attachmentextract is 7). btnSave_Click reads the same positions, so reordering
                ' the list items requires changing both methods.
                If account.Attachmentextract Then
                    CBLConfig.Items(7).Selected = True
                End If

                If account.Ignorehtmltags Then
                    CBLConfig.Items(6).Selected = True
                End If

                If account.Learnblocked Then
                    CBLConfig.Items(3).Selected = True
                End If

                If account.learnfriends Then
                    CBLConfig.Items(2).Selected = True
                End If

                If account.Learnresend Then
                    CBLConfig.Items(4).Selected = True
                End If

                If account.Recheckfriends Then
                    CBLConfig.Items(5).Selected = True
                End If

                If account.Sendspam Then
                    CBLConfig.Items(0).Selected = True
                End If
                If account.strongrule Then
                    CBLConfig.Items(1).Selected = True
                End If
            End If

            ' This step sits outside the IsPostBack check, so the enabled state is applied again
            ' from the global configuration on every request.
            a = New cGlobalFilterSettings.GlobalFilterSettings
            a = a.getGlobalConfiguration()
            'Advanced Settings
            If a.useAdvanced Then
                GVPlugins.Enabled = True
                ddlSPAM.Enabled = True
                ddlNoSPAM.Enabled = True
                ddlSchwelle.Enabled = True
                ddlFilterMethod.Enabled = True
                CBLConfig.Enabled = True
            Else
                GVPlugins.Enabled = False
                ddlSPAM.Enabled = False
                ddlNoSPAM.Enabled = False
                ddlSchwelle.Enabled = False
                ddlFilterMethod.Enabled = False
                CBLConfig.Enabled = False

            End If

        Catch ex As Exception
            ' If loading the account or the global settings throws, only the message is shown and
            ' the remaining steps are skipped.
            lblError.Text = ex.Message
        End Try
    End Sub

    Protected Sub ListAllProjects_Sorting(sender As Object, e As GridViewSortEventArgs) Handles GVPlugins.Sorting

    End Sub

    Protected Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Dim account As cAccount

            account = New cAccount


            ' The account is fetched again, so properties this page does not edit reach save with
            ' the values getAccount returned.
            account = account.getAccount(Request.QueryString("name"), Session("Index"))

            ' This is the inverse of the Page_Load mapping; for example, index 2 stores 50. With
            ' no selection (index -1), Aggressivity is left as loaded.
            Select Case ddlSchwelle.SelectedIndex
                Case 0
                    account.Aggressivity = 0
                Case 1
                    account.Aggressivity = 25
                Case 2
                    account.Aggressivity = 50
                Case 3
                    account.Aggressivity = 75
                Case 4
                    account.Aggressivity = 100
            End Select

            account.Attachmentextract = CBLConfig.Items(7).Selected

            account.Ignorehtmltags = CBLConfig.Items(6).Selected

            account.Learnblocked = CBLConfig.Items(3).Selected

            account.learnfriends = CBLConfig.Items(2).Selected

            account.Learnresend = CBLConfig.Items(4).Selected

            account.Recheckfriends = CBLConfig.Items(5).Selected

            account.Sendspam = CBLConfig.Items(0).Selected

            account.strongrule = CBLConfig.Items(1).Selected

            account.save(account)

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    Protected Sub GVPlugins_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles GVPlugins.PageIndexChanging
        ' The new page index must be set before FillGrid, so that DataBind renders the requested
        ' page.
        GVPlugins.PageIndex = e.NewPageIndex
        Try
            FillGrid()
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    ''' <summary>Binds the grid's current page with the account's plugins and ticks the active ones.</summary>
    Private Sub FillGrid()
        'Plugins auflisten
        Dim t As DataTable
        Dim d As DataSet
        Dim cc As DataColumn
        t = New DataTable

        d = New DataSet

        cc = New DataColumn("Filtername")
        t.Columns.Add(cc)

        cc = New DataColumn("Beschreibung")
        t.Columns.Add(cc)

        Dim plugin As New cPlugin.Pluginlist

        ' The "name" query string selects which account's plugin configuration is listed.
        plugin = plugin.getGlobalPluginConfiguration(Request.QueryString("name"))

        Dim z As DataRow
        For Each El As cPlugin.PluginItem In plugin
            z = t.NewRow
            z(0) = El.Filtername
            ' The Beschreibung column is filled from Filtertype.
            z(1) = El.Filtertype
            t.Rows.Add(z)
        Next

        d.Tables.Add(t)

        GVPlugins.DataSource = d.Tables(0)
        GVPlugins.DataBind()

        'Plugins aktivieren
        For Each el As cPlugin.PluginItem In plugin
            ' Plugins are matched to grid rows by the text in cell 1. GVPlugins.Rows holds only
            ' the rows of the current page, so checkboxes are set only for plugins shown on that
            ' page.
            For Each zw As GridViewRow In GVPlugins.Rows
                If zw.Cells(1).Text = el.Filtername Then
                    ' Each row's first cell is expected to contain a CheckBox with ID "Check",
                    ' which mirrors the plugin's Filteractive flag.
                    CType(zw.Cells(0).FindControl("Check"), CheckBox).Checked = el.Filteractive
                End If

            Next
        Next
    End Sub
End Class
