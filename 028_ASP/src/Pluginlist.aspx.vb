' Lists plugin DLLs in GVPlugin. Page_Load builds a five-column table from the version info of
' each file that cPlugin.Pluginlist returns, binds it on every request, and shows any exception
' message in lblError. The paging handler then rebinds that same source.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class SpamFilter_Pluginlist
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Pluginlist

        'Datatabled anlegen
        Dim dt As New DataTable
        Dim col As New DataColumn

        col = New DataColumn("Plugin Name")

        dt.Columns.Add(col)
        col = New DataColumn("Datei Name")
        dt.Columns.Add(col)
        col = New DataColumn("Version")
        dt.Columns.Add(col)
        col = New DataColumn("Autor")
        dt.Columns.Add(col)
        col = New DataColumn("Beschreibung")
        dt.Columns.Add(col)

        Try

            Dim ds As DataSet
            Dim dr As DataRow

            'Pluginliste erstellen
            Dim PI As New cPlugin.Pluginlist
            Dim List As List(Of FileVersionInfo) = PI.getPluginDll()

            For Each item As FileVersionInfo In List

                dr = dt.NewRow()

                dr(0) = item.InternalName
                dr(1) = item.FileName
                ' Commas become dots, so a version of 1,0,0,2 shows as 1.0.0.2.
                dr(2) = item.FileVersion.Replace(",", ".")
                dr(3) = item.CompanyName
                dr(4) = item.FileDescription
                dt.Rows.Add(dr)

            Next

            'GridView zuweisen
            ds = New DataSet
            ds.Tables.Add(dt)

            ' Grid headers come from the column names; an empty list binds zero rows and brings up
            ' the grid's empty-data message.
            GVPlugin.DataSource = ds.Tables(0)
            GVPlugin.DataBind()


        Catch ex As Exception
            ' A failure while reading or binding leaves the grid unbound and shows only this
            ' message.
            lblError.Text = ex.Message
        End Try

    End Sub


    Protected Sub GVPlugin_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVPlugin.Sorting

    End Sub


    ''' <summary>
    ''' Stores the new index and rebinds the data source set in Page_Load.
    ''' </summary>
    Protected Sub GVPlugin_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVPlugin.PageIndexChanging
        GVPlugin.PageIndex = e.NewPageIndex
        ' Load runs before postback events, so DataSource is already set for this request when
        ' this line rebinds.
        GVPlugin.DataBind()
    End Sub
End Class
