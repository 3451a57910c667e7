' Shows the regular-expression filter plugin settings in a paged grid. On the first load it copies
' the settings from cPlugin's configuration into a five-column table and binds it. If anything
' fails, the exception message is shown in lblerror.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class plugins
    Inherits System.Web.UI.Page
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim dt As New Data.DataTable
            Dim ds As New Data.DataSet
            Dim col As Data.DataColumn
            col = New Data.DataColumn("Name")
            dt.Columns.Add(col)
            col = New Data.DataColumn("Beschreibung")
            dt.Columns.Add(col)
            col = New Data.DataColumn("Regular Expression")
            dt.Columns.Add(col)
            col = New Data.DataColumn("Wahrscheinlichkeit")
            dt.Columns.Add(col)
            col = New Data.DataColumn("Feld")
            dt.Columns.Add(col)

            Try
                ' The configuration is a set of parallel arrays read at the same index. The loop
                ' bound comes from name, so a shorter description, regexp, propability or field
                ' array throws, and the Catch reports it. An empty name array gives an empty grid.
                Dim refconf As New cPlugin.PluginConfiguration.RegExpFilter
                refconf = refconf.getRegExpFilterConfiguration
                Dim dr As Data.DataRow

                For j As Integer = 0 To refconf.name.Length - 1
                    dr = dt.NewRow
                    dr(0) = refconf.name(j)
                    dr(1) = refconf.description(j)
                    dr(2) = refconf.regexp(j)
                    dr(3) = refconf.propability(j)
                    dr(4) = refconf.field(j)
                    dt.Rows.Add(dr)
                Next j

                ' Binds ds.Tables(0), which is the dt just added. Because this runs only when the
                ' request is not a postback, later requests do not reload the data here.
                ds.Tables.Add(dt)
                Me.GVFilter.DataSource = ds.Tables(0)
                Me.GVFilter.DataBind()

            Catch ex As Exception
                lblerror.Text = ex.Message

            End Try

        End If
    End Sub

    Protected Sub GVFilter_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVFilter.Sorting

    End Sub
    Protected Sub GVFilter_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVFilter.PageIndexChanging
        Me.GVFilter.PageIndex = e.NewPageIndex
    End Sub
End Class
