' Loads the character-set filter configuration and shows it: each configured character set becomes
' a grid row with its description, and the aggressivity value goes into a text box. Any exception
' while loading is shown in the error label instead.
Imports System.Web
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports cPlugin.PluginConfiguration

Partial Public Class SpamFilter_Charakter : Inherits System.Web.UI.Page : Implements IRequiresSessionState

    ''' <summary>
    ''' Runs on every request, postbacks included, so the grid has its data source again before the
    ''' paging handler rebinds it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim a As System.Data.DataColumn
        Dim r As System.Data.DataRow
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim csc As cPlugin.PluginConfiguration.Charactersetfilter

        Try
            csc = New cPlugin.PluginConfiguration.Charactersetfilter   'für CSet-Objekt vorbereiten
            a = New System.Data.DataColumn("Zeichensatzname")
            dt.Columns.Add(a)
            a = New System.Data.DataColumn("Zeichensatzcodierung")
            dt.Columns.Add(a)

            ' The returned object replaces the empty one, which served only to call the loader.
            csc = csc.getCharactersetConfiguration   'Xml Daten abholen
            ' Description is read at the same index as CSet, so it needs at least as many entries;
            ' an empty CSet yields an empty grid.
            For i = 0 To csc.CSet.Length - 1 'Einträge abarbeiten und für Datatable fertig machen
                r = dt.NewRow()
                r(0) = csc.CSet(i)
                r(1) = csc.Description(i)
                dt.Rows.Add(r)
            Next

            'Datasets fertig machen und Anzeigen
            ds.Tables.Add(dt)

            GVFilter.DataSource = ds.Tables(0)
            GVFilter.DataBind()

            'aggr Anzeigen
            txtPropability.Text = csc.Aggressivity

        Catch ex As Exception
            'Fehlermeldung (ex.message) ausgeben
            lblError.Text = ex.Message
        End Try
    End Sub

    Protected Sub GVFilter_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVFilter.Sorting
    End Sub

    Protected Sub GVFilter_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVFilter.PageIndexChanging
        'Auslösen, wenn die Grdiview seiten wechseln soll
        GVFilter.PageIndex = e.NewPageIndex
        GVFilter.DataBind()
    End Sub
End Class
