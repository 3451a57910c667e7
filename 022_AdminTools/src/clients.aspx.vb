' Lists clients from an XML file in the server folder in a paged grid and deletes the ones that
' are ticked. The list is rebuilt late on every request, after the delete and paging handlers have
' run. So each response shows the page index those handlers chose. On delete, the checked rows'
' client cell is handed to cClient.removeClient.
Imports System.Xml
Imports System.IO
Imports System.Net.Mail
Imports System.Web.UI.WebControls
Imports System.Web.UI

Public Class clients
    Inherits System.Web.UI.Page

    Protected WithEvents GVClients As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents lblPageClient As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblClientNumber As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnDelete As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblerror As Global.System.Web.UI.WebControls.Label

#Region "Page Load"
    ''' <summary>
    ''' This handles PreRenderComplete, not Load, so the rebind comes after any click or paging
    ''' event on postback.
    ''' </summary>
    Protected Sub Page_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Me.PreRenderComplete
        openServerXML()

    End Sub
#End Region
#Region "Open Server XML"
    Private Sub openServerXML()
        Dim sr As XmlReader
        Dim dt As DataTable
        Dim ds As DataSet
        sr = New XmlTextReader(getServerpath() + "VisendoMCSComputers.XML")
        ' With no resolver set, the reader does not fetch external resources the file refers to.
        DirectCast(sr, XmlTextReader).XmlResolver = Nothing
        dt = New DataTable()
        ds = New DataSet()
        Dim dt2 As New DataTable
        Dim dc As New DataColumn("Client")
        dt2.Columns.Add(dc)
        dc = New DataColumn("Datum")
        dt2.Columns.Add(dc)

        Dim info As FileInfo = New FileInfo(getServerpath() + "VisendoMCSComputers.XML")

        If info.Exists Then
            Dim drNew As DataRow
            Try
                With sr
                    Do While .Read()
                        ' Depth 2 picks the root's grandchildren, and the element name becomes the
                        ' client name.
                        If (.NodeType = XmlNodeType.Element) AndAlso (.Depth = 2) AndAlso (.LocalName <> "port") Then
                            drNew = dt2.NewRow()
                            drNew(0) = .LocalName
                            Dim ClienDatum As String
                            ClienDatum = .ReadInnerXml.Trim.Remove(0, 9)
                            drNew(1) = ClienDatum.Remove(ClienDatum.Length - 10, 10)
                            dt2.Rows.Add(drNew)
                        End If
                    Loop
                End With
            Catch ex As Exception
                lblerror.Text = ex.Message
            Finally
                sr.Close()
            End Try
            ds.Tables.Clear()
            ds.Tables.Add(dt2)

            GVClients.DataSource = ds.Tables(0)
            GVClients.DataBind()
            ' This counts all rows, not only the current page.
            lblClientNumber.Text = ds.Tables(0).Rows.Count & " Clients"
            ' 41 clients give "Seite 1 von 3".
            lblPageClient.Text = "Seite " & (GVClients.PageIndex + 1) & " von " & Math.Ceiling((ds.Tables(0).Rows.Count / GVClients.PageSize)) & " //"
        End If
    End Sub
#End Region
#Region "DeleteCheckedClient"
    Protected Sub btnDeleteClient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        Dim xmlDoc As New XmlDocument
        Dim iTracker As Integer
        Dim objClient As New cClient
        ' GridView.Rows holds only the displayed page, so ticks on other pages are not seen. Each
        ' failure overwrites lblerror and the loop carries on.
        For iTracker = 0 To GVClients.Rows.Count - 1
            If (CType(GVClients.Rows(iTracker).Cells(0).FindControl("Checkclient"), CheckBox).Checked) Then
                Try
                    objClient.removeClient(GVClients.Rows(iTracker).Cells(1).Text)
                Catch ex As Exception
                    lblerror.Text = ex.Message
                End Try
            End If
        Next iTracker
    End Sub

#End Region

    Protected Sub GVClients_Sorting(ByVal sender As Object, ByVal e As GridViewSortEventArgs) Handles GVClients.Sorting
    End Sub

    Protected Sub GVClients_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles GVClients.PageIndexChanging
        ' No bind here, because the PreRenderComplete handler rebinds with this index.
        GVClients.PageIndex = e.NewPageIndex
    End Sub
End Class
