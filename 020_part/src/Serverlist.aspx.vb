' Backs an ASP.NET page that manages server and client entries kept in one XML file under the path
' from getServerpath. Each button handler reads checked grid rows or text boxes and passes the
' values to the shared VMCSServer or VMCSClient objects, using ViewState to carry the original key
' of a record between the edit click and the save click. Page_Load runs at LoadComplete, after the
' click and paging events, so openServerXML re-reads the file and rebinds both grids with whatever
' those handlers just changed. The grid's PreRender then highlights the row matching the active
' server.
Imports System.IO
Imports System.Xml
Imports System.Web.UI.WebControls

Partial Class Serverlist
    Inherits System.Web.UI.Page
    Dim VMCSServer As New cServer
    Dim VMCSClient As New cClient
    ''' <summary>
    ''' Built when the page object is constructed, so the path comes from getServerpath at that
    ''' moment. Both add handlers test it to decide whether CreateComputersXML must run first.
    ''' </summary>
    Dim file As New FileInfo(getServerpath() & "VisendoMCSComputers.XML")

    ''' <summary>
    ''' Bound to LoadComplete rather than Load, so the grids are rebuilt only after every postback
    ''' event handler on this request has run. With no server path, nothing is bound and both grids
    ''' stay empty.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LoadComplete
        If getServerpath() <> "" Then
            Call openServerXML()
        End If
    End Sub

    ''' <summary>
    ''' Creates the XML file on first use before saving. A non-numeric port makes CInt throw, and
    ''' the message lands in lblError. The text boxes are cleared whether or not the save succeeded.
    ''' </summary>
    Protected Sub btnAddServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddServer.Click
        Try
            If file.Exists Then
                VMCSServer.saveServer(txtName.Text, CInt(txtPort.Text))
            Else
                Call CreateComputersXML()
                VMCSServer.saveServer(txtName.Text, CInt(txtPort.Text))
            End If
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        txtName.Text = ""
        txtPort.Text = ""
    End Sub

    ''' <summary>
    ''' Each checked row is deleted by its name and port unless it matches the active server.
    ''' Hitting the active one stops the loop with an error and skips the redirect, so earlier
    ''' checked rows stay deleted while the message stays visible.
    ''' </summary>
    Protected Sub btnDeleteServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteServer.Click
        Try

            For i As Integer = 0 To GVServers.Rows.Count - 1
                Dim chk As CheckBox = DirectCast(GVServers.Rows(i).Cells(0).FindControl("checkserver"), CheckBox)
                If (chk.Checked) Then
                    ' A row counts as active only when both name and port match. The same host on
                    ' another port can therefore be deleted.
                    If GVServers.Rows(i).Cells(1).Text <> VMCSServer.ActiveServer OrElse GVServers.Rows(i).Cells(2).Text <> VMCSServer.activeserverport Then
                        VMCSServer.DeleteServer(GVServers.Rows(i).Cells(1).Text, CInt(GVServers.Rows(i).Cells(2).Text))
                    Else
                        lblError.Text = "Der Server den Sie gerade gewählt haben ist gerade aktiv und kann deshalb nicht gelöscht werden!"
                        Exit Sub
                    End If
                End If
            Next

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        ' Reloading the page clears the checkboxes and starts a fresh request that rebinds the
        ' grid from the file.
        Response.Redirect("~/Serverlist.aspx")
    End Sub

    ''' <summary>
    ''' Only the index is set here. The rebind in openServerXML at LoadComplete shows the new page.
    ''' </summary>
    Protected Sub GVServers_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVServers.PageIndexChanging
        GVServers.PageIndex = e.NewPageIndex
    End Sub

    ''' <summary>
    ''' ViewState holds the name and port as they were when editing began, so UpdateServer can find
    ''' the old record while the text boxes carry the new values. The buttons and boxes are reset
    ''' even if the update threw.
    ''' </summary>
    Protected Sub lbSaveServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSaveServer.Click
        Try
            VMCSServer.UpdateServer(ViewState("txtname").ToString, CInt(ViewState("txtport").ToString), txtName.Text, CInt(txtPort.Text))

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        btnUseServer.Enabled = True
        lbSaveServer.Visible = False
        btnAddServer.Enabled = True
        btnDeleteServer.Enabled = True
        LBCancel.Visible = False
        txtName.Text = Nothing
        txtPort.Text = Nothing
    End Sub

    ''' <summary>
    ''' Copies the checked row into the text boxes and locks the other actions until save or cancel.
    ''' With several rows checked, the last one's values remain and anzahl counts them all. The text
    ''' box contents are stored in ViewState even when no row was checked.
    ''' </summary>
    Protected Sub btnEditServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditServer.Click
        ViewState.Clear()
        Dim anzahl As Integer = 0
        Try

            For i As Integer = 0 To GVServers.Rows.Count - 1
                Dim chk As CheckBox = DirectCast(GVServers.Rows(i).Cells(0).FindControl("Checkserver"), CheckBox)
                If (chk.Checked) Then
                    If GVServers.Rows(i).Cells(1).Text <> VMCSServer.ActiveServer OrElse GVServers.Rows(i).Cells(2).Text <> VMCSServer.activeserverport Then
                        txtName.Text = GVServers.Rows(i).Cells(1).Text
                        txtPort.Text = GVServers.Rows(i).Cells(2).Text
                        anzahl = anzahl + 1
                    Else
                        lblError.Text = "Der Server den Sie gerade gewählt haben ist gerade aktiv und kann deshalb nicht bearbeitet werden!"
                        Exit Sub
                    End If
                End If
            Next

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        If anzahl <> 0 Then
            lbSaveServer.Visible = True
            btnAddServer.Enabled = False
            btnDeleteServer.Enabled = False
            btnUseServer.Enabled = False
            LBCancel.Visible = True
        End If
        ViewState.Add("txtname", txtName.Text)
        ViewState.Add("txtport", txtPort.Text)

    End Sub

    ''' <summary>
    ''' Every checked row is made active in turn, so with several checked the last one wins.
    ''' </summary>
    Protected Sub btnUseServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUseServer.Click
        For i As Integer = 0 To GVServers.Rows.Count - 1
            Dim chk As CheckBox = DirectCast(GVServers.Rows(i).Cells(0).FindControl("checkserver"), CheckBox)
            If (chk.Checked) Then
                VMCSServer.setActiveServer(GVServers.Rows(i).Cells(1).Text, CInt(GVServers.Rows(i).Cells(2).Text))
                Dim TreeMenu As TreeView = CType(Master.FindControl("TreeMenu"), TreeView)
                ' The caption names the activated server and assumes the menu has a second root
                ' node.
                TreeMenu.Nodes(1).Text = "Lanmetor Antispam Config - " & GVServers.Rows(i).Cells(1).Text

            End If
        Next
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on PreRender, after openServerXML has bound the rows at
    ''' LoadComplete. It tints the row whose name and port both equal the active server.
    ''' </summary>
    Protected Sub GVServers_DataBound(ByVal sender As Object, ByVal e As System.EventArgs) Handles GVServers.PreRender
        Dim row As GridViewRow

        For Each row In GVServers.Rows
            If row.Cells(1).Text = VMCSServer.ActiveServer AndAlso row.Cells(2).Text = VMCSServer.activeserverport Then
                row.BackColor = System.Drawing.Color.Beige
            End If
        Next
    End Sub

    ''' <summary>
    ''' Restores the same button and text box state that a successful save leaves behind, without
    ''' touching the file.
    ''' </summary>
    Protected Sub LBCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBCancel.Click
        btnUseServer.Enabled = True
        lbSaveServer.Visible = False
        btnAddServer.Enabled = True
        btnDeleteServer.Enabled = True
        LBCancel.Visible = False
        txtName.Text = Nothing
        txtPort.Text = Nothing
    End Sub

    ''' <summary>
    ''' Works like the server add. CDate parses txtdate with the current culture and throws on text
    ''' it cannot read, which is caught and shown.
    ''' </summary>
    Protected Sub btnAddClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddClient.Click
        Try
            If file.Exists Then
                VMCSClient.saveClient(txtClient.Text, CDate(txtdate.Text))
            Else
                Call CreateComputersXML()
                VMCSClient.saveClient(txtClient.Text, CDate(txtdate.Text))
            End If
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    Protected Sub GVClients_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles GVClients.PageIndexChanging
        GVClients.PageIndex = e.NewPageIndex
    End Sub

    ''' <summary>
    ''' Works like the server edit, but without the active-entry check. The client name and date are
    ''' kept in ViewState as the key for lbSaveClients_Click.
    ''' </summary>
    Protected Sub btnEditClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditClient.Click
        ViewState.Clear()
        Dim anzahl As Integer = 0
        Try

            For i As Integer = 0 To GVClients.Rows.Count - 1
                Dim chk As CheckBox = DirectCast(GVClients.Rows(i).Cells(0).FindControl("Checkclient"), CheckBox)
                If (chk.Checked) Then
                    txtClient.Text = GVClients.Rows(i).Cells(1).Text
                    txtdate.Text = GVClients.Rows(i).Cells(2).Text
                    anzahl = anzahl + 1
                End If
            Next

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        If anzahl <> 0 Then
            lbSaveClients.Visible = True
            btnAddClient.Enabled = False
            btnDeleteClient.Enabled = False
            lbcancel2.Visible = True
        End If
        ViewState.Add("txtclient", txtClient.Text)
        ViewState.Add("txtdate", txtdate.Text)
    End Sub

    ''' <summary>
    ''' Clients are removed by name alone. Each removal has its own Try, so one failure does not
    ''' stop the rest of the checked rows.
    ''' </summary>
    Protected Sub btnDeleteClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteClient.Click
        Dim test As New System.Xml.XmlDocument
        For i As Integer = 0 To GVClients.Rows.Count - 1
            Dim chk As CheckBox = DirectCast(GVClients.Rows(i).Cells(0).FindControl("Checkclient"), CheckBox)
            If (chk.Checked) Then
                Try
                    VMCSClient.removeClient(GVClients.Rows(i).Cells(1).Text)

                Catch ex As Exception
                    lblError.Text = ex.Message
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Undoes the edit mode set by btnEditClient_Click without saving.
    ''' </summary>
    Protected Sub lbcancel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbcancel2.Click
        lbSaveClients.Visible = False
        btnAddClient.Enabled = True
        btnDeleteClient.Enabled = True
        lbcancel2.Visible = False
        txtClient.Text = ""
        txtdate.Text = Nothing

    End Sub

    ''' <summary>
    ''' CDate converts the original date kept in ViewState back from the string it was stored as,
    ''' and the entered date from txtdate.
    ''' </summary>
    Protected Sub lbSaveClients_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSaveClients.Click
        Try
            VMCSClient.UpdateClient(ViewState("txtclient").ToString, CDate(ViewState("txtdate")), txtClient.Text, CDate(txtdate.Text))
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
        lbSaveClients.Visible = False
        btnAddClient.Enabled = True
        btnDeleteClient.Enabled = True
        lbcancel2.Visible = False
        txtClient.Text = Nothing
        txtdate.Text = Nothing
    End Sub

    ''' <summary>
    ''' Streams the XML once and fills two tables: servers from "Computers" elements and clients
    ''' from elements at depth 2. It then binds each table to its grid and fills the count and page
    ''' labels.
    ''' </summary>
    Private Sub openServerXML()
        Try
            Dim reader As XmlReader
            reader = New XmlTextReader(getServerpath() & "VisendoMCSComputers.XML")
            ' Stops the reader from resolving external references such as DTDs while parsing.
            DirectCast(reader, XmlTextReader).XmlResolver = Nothing
            Dim serverTable As System.Data.DataTable = New System.Data.DataTable
            Dim ds As DataSet = New DataSet
            Dim clientTable As System.Data.DataTable = New System.Data.DataTable
            Dim column As DataColumn
            Dim row As DataRow
            column = New DataColumn("Server")
            serverTable.Columns.Add(column)
            column = New DataColumn("Port")
            serverTable.Columns.Add(column)
            column = New DataColumn("Client")
            clientTable.Columns.Add(column)
            column = New DataColumn("Datum")
            clientTable.Columns.Add(column)
            Dim fileserver As New FileInfo(getServerpath() & "VisendoMCSComputers.XML")
            If fileserver.Exists Then
                With reader
                    Try

                        While .Read
                            If (.NodeType = XmlNodeType.Element) Then
                                If (.AttributeCount > 0) Then


                                    ' Server name and port are taken by attribute position, first
                                    ' then second, not by attribute name.
                                    If reader.LocalName = "Computers" Then
                                        row = serverTable.NewRow


                                        If .MoveToFirstAttribute Then
                                            row.Item(0) = .ReadContentAsString
                                            ' Move to next attribute
                                            .MoveToNextAttribute()
                                            row.Item(1) = .ReadContentAsString
                                            serverTable.Rows.Add(row)

                                        End If
                                    End If

                                End If
                            End If

                            If (.NodeType = XmlNodeType.Element) Then

                                ' Depth 2 means a grandchild of the root element. Every such
                                ' element except "port" becomes a client row named after the
                                ' element itself.
                                If (.Depth = 2) Then


                                    If .LocalName <> "port" Then
                                        row = clientTable.NewRow
                                        row.Item(0) = .LocalName
                                        ' Cuts the first 9 and last 10 characters from the trimmed
                                        ' inner XML. For a 30-character string, characters 9
                                        ' through 19 remain, which is 11 characters. Text shorter
                                        ' than 19 characters makes Remove throw, and the inner
                                        ' Catch ends the parse with whatever rows were already
                                        ' collected.
                                        Dim content As String = .ReadInnerXml().Trim.Remove(0, 9)
                                        row.Item(1) = content.Remove(content.Length - 10, 10)


                                        clientTable.Rows.Add(row)
                                    End If
                                End If

                            End If
                        End While
                    Catch ex As Exception
                        lblError.Text = ex.Message
                    Finally
                        reader.Close()
                    End Try
                End With
                ' The server table is bound only after the whole file has been read, so a parse
                ' error still shows the rows gathered before it.
                ds.Tables.Add(serverTable)
                GVServers.DataSource = ds.Tables.Item(0)
                GVServers.DataBind()
                lblServerNumber.Text = CStr(ds.Tables.Item(0).Rows.Count) & " Server"
                ' 12 servers give "Seite 1 von 3", and none give "von 0".
                lblPageServer.Text = "Seite " & CStr(GVServers.PageIndex + 1) & " von " & Math.Ceiling(ds.Tables.Item(0).Rows.Count / GVServers.PageSize) & " //"
                ' Emptying the DataSet lets Tables.Item(0) refer to the client table from here on.
                ds.Tables.Clear()
                ds.Tables.Add(clientTable)

                GVClients.DataSource = ds.Tables.Item(0)
                GVClients.DataBind()
                lblClientNumber.Text = CStr(ds.Tables.Item(0).Rows.Count) & " Clients"
                lblPageClient.Text = "Seite " & CStr(GVClients.PageIndex + 1) & " von " & Math.Ceiling(ds.Tables.Item(0).Rows.Count / GVClients.PageSize) & " //"

            End If

        Catch ex As Exception
            lblError.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' A GridView throws when it raises Sorting with no handler, so this empty one lets a sort
    ''' click pass without error.
    ''' </summary>
    Protected Sub GVServers_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVServers.Sorting

    End Sub

    Protected Sub GVClients_Sorting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSortEventArgs) Handles GVClients.Sorting

    End Sub
End Class
