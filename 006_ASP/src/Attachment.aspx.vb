' Code-behind for a spam filter attachment settings page. On every load it reads the public
' attachment configuration and fills two grids: blocked attachments labelled "Extern" and allowed
' attachments labelled "Global". One reusable DataTable builds both grids in turn. The scan-all
' flag sets the checkbox and decides which grid is enabled, and the aggressivity value goes to a
' text box. Paging handlers rebind the grid using the data source Page_Load has just set.
Partial Class SpamFilter_Attachment
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try


            Dim list_values As DataTable = New DataTable
            Dim spam_attachments As DataSet = New DataSet
            Dim oAttachmentOpt As cPlugin.PluginConfiguration.Attachmentfilter = New cPlugin.PluginConfiguration.Attachmentfilter
            Dim dataRow As DataRow

            ' The object returned by the call replaces the freshly constructed instance, and all
            ' values below are read from it.
            oAttachmentOpt = oAttachmentOpt.getPublicAttachmentConfiguration()


            Dim column As DataColumn



            ' Rows are filled by position, so column 0 holds the attachment name and column 1 its
            ' source label.
            column = New DataColumn("Spam Anhänge")
            list_values.Columns.Add(column)
            column = New DataColumn("Quelle")
            list_values.Columns.Add(column)


            ' An empty Attachment array produces an empty grid, while a Nothing array throws and
            ' ends in the Catch below.
            For i As Integer = 0 To oAttachmentOpt.Attachment.Length - 1
                dataRow = list_values.NewRow
                dataRow(0) = oAttachmentOpt.Attachment(i)
                dataRow(1) = "Extern"
                list_values.Rows.Add(dataRow)
            Next

            spam_attachments.Tables.Add(list_values)

            ' The grid gets a copy because list_values is cleared and rebuilt for the second grid.
            GVFilter.DataSource = spam_attachments.Tables(0).Copy()

            GVFilter.DataBind()

            ' GVFilter holds its own copy, so the shared table can be emptied. Removing it from the
            ' DataSet is required because the Tables.Add below throws if the table still belongs to
            ' it.
            list_values.Rows.Clear()
            list_values.Columns.Clear()
            spam_attachments.Tables.Clear()


            column = New DataColumn("Erlaubte Anhänge")
            list_values.Columns.Add(column)
            column = New DataColumn("Quelle")
            list_values.Columns.Add(column)

            For i As Integer = 0 To oAttachmentOpt.goodfiles.Length - 1
                dataRow = list_values.NewRow
                dataRow(0) = oAttachmentOpt.goodfiles(i)
                dataRow(1) = "Global"
                list_values.Rows.Add(dataRow)
            Next
            spam_attachments.Tables.Add(list_values)
            ' This grid binds the table itself, which is not changed again during this request.
            GVFilter2.DataSource = spam_attachments.Tables(0)
            GVFilter2.DataBind()

            ' Only one grid is enabled at a time: with scanall set, the allowed list is active and
            ' the blocked list is greyed out.
            If oAttachmentOpt.scanall = True Then

                cbAtt.Checked = True
                GVFilter.Enabled = False
                GVFilter2.Enabled = True
            Else
                cbAtt.Checked = False
                GVFilter.Enabled = True
                GVFilter2.Enabled = False
            End If
            txtSpam.Text = CStr(oAttachmentOpt.Aggressivity)

        Catch ex As Exception
            ' A failure partway through leaves earlier bindings in place and shows only the
            ' exception message.
            lblError.Text = ex.Message
        End Try

    End Sub

    Protected Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAtt.CheckedChanged

        Dim oAttachmentOpt As cPlugin.PluginConfiguration.Attachmentfilter = New cPlugin.PluginConfiguration.Attachmentfilter

        oAttachmentOpt = oAttachmentOpt.getPublicAttachmentConfiguration()


        ' Copies the checkbox state into scanall on the configuration object fetched above.
        If cbAtt.Checked = True Then
            oAttachmentOpt.scanall = True

        Else
            oAttachmentOpt.scanall = False

        End If

    End Sub

    Protected Sub GVFilter_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVFilter.Sorting

    End Sub

    Protected Sub GVFilter_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVFilter.PageIndexChanging

        ' Page_Load runs before this event on each postback, so DataSource is already set and
        ' DataBind renders the requested page.
        GVFilter.PageIndex = e.NewPageIndex
        GVFilter.DataBind()
    End Sub

    Protected Sub GVFilter2_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVFilter2.Sorting

    End Sub

    Protected Sub GVFilter2_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVFilter2.PageIndexChanging
        ' Works the same way as the GVFilter paging handler, using the table bound in Page_Load.
        GVFilter2.PageIndex = e.NewPageIndex
        GVFilter2.DataBind()
    End Sub


End Class
