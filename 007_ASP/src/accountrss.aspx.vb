' Sets up the RSS settings page for an account named in the query string. On the first load it
' builds a six-link menu to the account's settings pages and marks the RSS link as current. It
' then binds the grid to an empty three-column table and preselects the first day option.
' Postbacks skip this setup.
Option Strict On
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.Configuration
Imports System.Security.Principal
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class newaccountrss
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup runs only on the first request, so on postbacks the menu and grid come from view
        ' state rather than being rebuilt.
        If Not Page.IsPostBack Then
            Try
                ' MainMenu
                With MainMenu.Items
                    ' Every link appends the current name value unchanged, so each sibling page
                    ' opens for the same account.
                    .Add(New MenuItem("Allgemein", "", "", "~/Konto/Accountconfig.aspx?name=" & Request.QueryString("name")))
                    .Add(New MenuItem("Zeitplanung", "", "", "~/Konto/accountzeit.aspx?name=" & Request.QueryString("name")))
                    .Add(New MenuItem("Filter", "", "", "~/Konto/accountfilter.aspx?name=" & Request.QueryString("name")))
                    .Add(New MenuItem("Whitelist", "", "", "~/Konto/Whitelist.aspx?name=" & Request.QueryString("name")))
                    .Add(New MenuItem("Blacklist", "", "", "~/Konto/blacklist.aspx?name=" & Request.QueryString("name")))
                    .Add(New MenuItem("RSS", "", "", "~/Konto/accountrss.aspx?name=" & Request.QueryString("name")))
                End With
                ' Index 5 is the sixth item added above, the RSS link, which marks this page as
                ' the current one.
                MainMenu.Items(5).Selected = True

                ' The table gets column headers but no rows, so the grid binds with no data.
                Dim dt As New DataTable
                Dim ds As New DataSet
                Dim dc As DataColumn
                dc = New DataColumn("RSS Link")
                dt.Columns.Add(dc)
                dc = New DataColumn("RSS Beschreibung")
                dt.Columns.Add(dc)
                dc = New DataColumn("RSS Aktualisierung")
                dt.Columns.Add(dc)
                ds.Tables.Add(dt)
                GVRSS.DataSource = ds.Tables(0)
                GVRSS.DataBind()

                ' Index 0 selects the first item of the day list.
                RBLDays.SelectedIndex = 0
            Catch ex As System.Exception
                ' Only the exception message is shown, and any setup steps after the failing one
                ' do not run.
                lblError.Text = ex.Message()
            End Try
        End If
    End Sub

    Protected Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
    End Sub

    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
    End Sub

    Protected Sub GVRSS_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVRSS.Sorting
    End Sub

    Protected Sub GVRSS_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles GVRSS.PageIndexChanging
        GVRSS.PageIndex = e.NewPageIndex
    End Sub

End Class
