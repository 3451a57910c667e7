' Code-behind for the master page: it declares the controls that the generated class fills and
' handles their events. At PreRender it reads a computers XML file from the server path, collects
' a tree node for each Computers element, and adds the nodes that checkvalue finds not already
' present under the first top-level node's first child. An entry marked active switches the site
' map controls to the largeSiteMapProvider and renames the second top-level node. Selecting a
' server node records it through cServer and redirects to server.aspx.
Imports System.Xml
Imports System.IO
Imports System.Web.UI.WebControls

Public Class MasterPage_master
    Inherits System.Web.UI.MasterPage

    ''' <summary>
    ''' WithEvents is needed for the Handles clauses below; the build helpers assign these fields
    ''' when the tree is built.
    ''' </summary>
    Protected WithEvents IMG1 As System.Web.UI.WebControls.Image
    Protected WithEvents LoginStatus1 As System.Web.UI.WebControls.LoginStatus
    Protected WithEvents SiteMapDataSource1 As System.Web.UI.WebControls.SiteMapDataSource
    Protected WithEvents ContentPlaceHolder2 As System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents SiteMapPath1 As System.Web.UI.WebControls.SiteMapPath
    Protected WithEvents TreeMenu As System.Web.UI.WebControls.TreeView
    Protected WithEvents ContentPlaceHolder1 As System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Runs on the DataBinding event, not Load, and does its work only when getServerpath returns a
    ''' non-empty string.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataBinding
        If Not getServerpath() = "" Then
            Dim info As VisendoAntiSpamInfo = New VisendoAntiSpamInfo
        End If
    End Sub


    ''' <summary>
    ''' Runs at the tree's PreRender on every request, after the site map nodes exist. It adds one
    ''' child under the servers node for each distinct server listed in VisendoMCSComputers.XML.
    ''' </summary>
    Protected Sub TreeMenu_DataBound(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeMenu.PreRender
        Dim newnode As System.Web.UI.WebControls.TreeNode
        Dim fi As FileInfo
        Dim strFileName As String
        ' An empty server path means no file is read and the tree keeps only its site map nodes.
        If Not getServerpath() = "" Then
            Dim lstNodes As List(Of System.Web.UI.WebControls.TreeNode) = New List(Of System.Web.UI.WebControls.TreeNode)
            Dim selname As String = Nothing
            ' The file name is appended straight onto the path, so getServerpath must already end
            ' with a separator.
            strFileName = getServerpath() & "VisendoMCSComputers.XML"
            fi = New FileInfo(strFileName)
            If fi.Exists Then
                ' With XmlResolver set to Nothing, the reader does not fetch external resources
                ' such as DTDs referenced by the file.
                Dim reader As XmlReader = New XmlTextReader(strFileName) With {.XmlResolver = Nothing}
                With reader
                    Do While .Read
                        If .NodeType = XmlNodeType.Element Then
                            If .AttributeCount > 0 Then
                                If .Name = "Computers" Then
                                    ' Only a Computers element with exactly three attributes can
                                    ' mark the active server; elements with another attribute
                                    ' count still become nodes below.
                                    If .AttributeCount = 3 Then
                                        If .GetAttribute("active").ToLower = "true" Then
                                            ' The server name is taken from the first attribute by
                                            ' position, not by name, so attribute order in the
                                            ' file matters.
                                            .MoveToFirstAttribute()
                                            selname = .ReadContentAsString
                                            Me.SiteMapDataSource1.SiteMapProvider = "largeSiteMapProvider"
                                            Me.TreeMenu.Nodes(1).Text = "Lanmetor MCS 2006 Config - " & selname
                                            Me.TreeMenu.Nodes(1).NavigateUrl = ""
                                            Me.SiteMapPath1.SiteMapProvider = "largeSiteMapProvider"
                                            Me.SiteMapPath1.DataBind()
                                        End If
                                    End If
                                    ' For example, a Computers element with attributes in the
                                    ' order "srv1", "8080", "true" gives a node with Text "srv1"
                                    ' and Value "8080"; the 0 passed to the constructor is
                                    ' replaced when Value is set.
                                    .MoveToFirstAttribute()
                                    newnode = New System.Web.UI.WebControls.TreeNode(.ReadContentAsString, 0)
                                    .MoveToNextAttribute()
                                    newnode.Value = .ReadContentAsInt
                                    lstNodes.Add(newnode)
                                End If
                            End If
                        End If
                    Loop
                End With
                ' The reader is closed before the tree is touched, and nodes are only added after
                ' the whole file has been read.
                reader.Close()
                For Each anode As System.Web.UI.WebControls.TreeNode In lstNodes
                    ' Value goes back to checkvalue as an Integer. Nodes added earlier in this
                    ' same loop are already children, so a repeated name and port later in the
                    ' file is skipped.
                    If checkvalue(anode.Text, anode.Value) Then
                        Me.TreeMenu.Nodes(0).ChildNodes(0).ChildNodes.Add(anode)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False when any existing child of the servers node has the same text and the same
    ''' port, and True otherwise, including when the node has no children.
    ''' </summary>
    Private Function checkvalue(ByVal name As String, ByVal port As Integer) As Boolean
        For Each anode As TreeNode In Me.TreeMenu.Nodes(0).ChildNodes(0).ChildNodes
            If anode.Text = name AndAlso anode.Value = port Then
                Return False
            End If
        Next
        Return True
    End Function

    Protected Sub TreeMenu_SelectedNodeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeMenu.SelectedNodeChanged
        ' Depth 2 means a grandchild of a top-level node; the parent's text must be exactly
        ' "Servers".
        If Me.TreeMenu.SelectedNode.Depth = 2 AndAlso Me.TreeMenu.SelectedNode.Parent.Text = "Servers" Then

            Dim conf As cServer = New cServer
            ' Passes the node's text and its stored value, which holds the port read from the
            ' file.
            conf.setActiveServer(Me.TreeMenu.SelectedNode.Text, Me.TreeMenu.SelectedNode.Value)
            Me.SiteMapDataSource1.SiteMapProvider = "largeSiteMapProvider"
            Me.TreeMenu.Nodes(1).Text = "Lanmetor MCS 2006 Config - " & TreeMenu.SelectedNode.Text
            Me.TreeMenu.Nodes(1).NavigateUrl = ""
            Me.SiteMapPath1.SiteMapProvider = "largeSiteMapProvider"
            Me.SiteMapPath1.DataBind()

        End If
        ' The redirect runs on every selection change, whether or not a server node was chosen.
        Response.Redirect("~/server.aspx")

    End Sub
End Class
