' Builds the master page's whole control tree at run time, in code. The constructor loads a shared
' string resource once and registers the two placeholder names. FrameworkInitialize then points
' the page at that resource and calls __BuildControlTree, which adds the head and the form. Each
' __BuildControl helper creates one server control, stores it in the matching protected field of
' the base class and sets it up. Literal controls carry the static markup between server controls,
' so the order of the AddParsedSubObject calls is exactly the order of the rendered HTML. Content
' supplied by pages that use this master arrives through ContentTemplates and is instantiated
' inside the two placeholders.
Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class _masterpage_master
        Inherits Global.MasterPage_master

        ''' <summary>
        ''' Template for each placeholder; it can be set through its property or picked up from
        ''' ContentTemplates during the build. When both leave it Nothing, the placeholder gets only
        ''' a whitespace literal as default content.
        ''' </summary>
        Private __Template_ContentPlaceHolder2 As System.Web.UI.ITemplate
        Private __Template_ContentPlaceHolder1 As System.Web.UI.ITemplate
        ''' <summary>
        ''' Shared across every instance of the type, so the string resource is read only by the
        ''' first instance constructed and reused by all later ones.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Sets the app-relative path and registers the placeholder names before any build work
        ''' runs, because FrameworkInitialize relies on the resource loaded here.
        ''' </summary>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/MasterPage.master"
            ' The flag is set only after the read finishes, so an instance built while the flag is
            ' still False reads the resource again.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                __initialized = True
            End If
            Me.ContentPlaceHolders.Add("contentplaceholder2")
            Me.ContentPlaceHolders.Add("contentplaceholder1")
        End Sub

        ''' <summary>
        ''' TemplateInstance.Single marks the template as instantiated once, which lets controls
        ''' inside the content be reached directly; the container type is MasterPage.
        ''' </summary>
        <System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single), System.Web.UI.TemplateContainer(GetType(System.Web.UI.MasterPage))>
        Public Overridable Property Template_ContentPlaceHolder2() As System.Web.UI.ITemplate
            Get
                Return __Template_ContentPlaceHolder2
            End Get
            Set(ByVal value As System.Web.UI.ITemplate)
                __Template_ContentPlaceHolder2 = value
            End Set
        End Property

        <System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single), System.Web.UI.TemplateContainer(GetType(System.Web.UI.MasterPage))>
        Public Overridable Property Template_ContentPlaceHolder1() As System.Web.UI.ITemplate
            Get
                Return __Template_ContentPlaceHolder1
            End Get
            Set(ByVal value As System.Web.UI.ITemplate)
                __Template_ContentPlaceHolder1 = value
            End Set
        End Property

        ''' <summary>
        ''' The title's only child is a fixed literal, so every page using this master gets the same
        ''' browser title unless it changes the title itself.
        ''' </summary>
        Private Function __BuildControlTitle() As System.Web.UI.HtmlControls.HtmlTitle
            Dim title As System.Web.UI.HtmlControls.HtmlTitle = New System.Web.UI.HtmlControls.HtmlTitle()
            Dim parser As System.Web.UI.IParserAccessor = title
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("VMCS Web Admin"))
            Return title
        End Function

        ''' <summary>
        ''' HtmlLink exposes only Href as a property, so rel and type are written as raw attributes
        ''' through IAttributeAccessor.
        ''' </summary>
        Private Function __BuildControlStyleLink() As System.Web.UI.HtmlControls.HtmlLink
            Dim link As System.Web.UI.HtmlControls.HtmlLink = New System.Web.UI.HtmlControls.HtmlLink()
            link.Href = "timetracker.css"
            DirectCast(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' The head's children come in this order: title, stylesheet link, then a literal holding
        ''' an empty script block.
        ''' </summary>
        Private Function __BuildControlHead() As System.Web.UI.HtmlControls.HtmlHead
            Dim head As System.Web.UI.HtmlControls.HtmlHead = New System.Web.UI.HtmlControls.HtmlHead("head")
            Dim title As System.Web.UI.HtmlControls.HtmlTitle = __BuildControlTitle()
            Dim link As System.Web.UI.HtmlControls.HtmlLink
            Dim parser As System.Web.UI.IParserAccessor = head
            parser.AddParsedSubObject(title)
            link = __BuildControlStyleLink()
            parser.AddParsedSubObject(link)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "  " & vbCrLf & "<script type=""text/javascript"">" & vbCrLf & vbCrLf & "</script>" & vbCrLf & vbCrLf & vbCrLf))
            Return head
        End Function

        ''' <summary>
        ''' The field is assigned before the control is configured, so code-behind sees the same
        ''' instance. ApplyStyleSheetSkin applies the page theme's stylesheet skin. The height goes
        ''' in through the raw style attribute, while the width is set as a 300-pixel Unit.
        ''' </summary>
        Private Function __BuildControlIMG1() As System.Web.UI.WebControls.Image
            Dim image As System.Web.UI.WebControls.Image = New System.Web.UI.WebControls.Image()
            Me.IMG1 = image
            image.ApplyStyleSheetSkin(Me.Page)
            image.ImageUrl = "Images/vmcs2006.gif"
            image.ID = "IMG1"
            DirectCast(image, System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 24px;")
            image.Width = New System.Web.UI.WebControls.Unit(300.0R, System.Web.UI.WebControls.UnitType.Pixel)
            Return image
        End Function

        ''' <summary>
        ''' The login status is created and stored but set invisible, so it does not render unless
        ''' code-behind turns Visible back on.
        ''' </summary>
        Private Function __BuildControlLoginStatus1() As System.Web.UI.WebControls.LoginStatus
            Dim status As System.Web.UI.WebControls.LoginStatus = New System.Web.UI.WebControls.LoginStatus()
            Me.LoginStatus1 = status
            status.ApplyStyleSheetSkin(Me.Page)
            status.ID = "LoginStatus1"
            status.Visible = False
            Return status
        End Function

        ''' <summary>
        ''' With ShowStartingNode False the site map root is left out, so bound controls start at
        ''' the root's children. That is why code-behind can treat Nodes(0) and Nodes(1) as the
        ''' first two entries below the root.
        ''' </summary>
        Private Function __BuildControlSiteMapDataSource1() As System.Web.UI.WebControls.SiteMapDataSource
            Dim source As System.Web.UI.WebControls.SiteMapDataSource = New System.Web.UI.WebControls.SiteMapDataSource()
            Me.SiteMapDataSource1 = source
            source.ID = "SiteMapDataSource1"
            source.ShowStartingNode = False
            Return source
        End Function

        ''' <summary>
        ''' A template found in ContentTemplates under "ContentPlaceHolder2" replaces any value set
        ''' through the property. If a template is present, it is instantiated into the placeholder;
        ''' otherwise a newline-and-spaces literal is the only child.
        ''' </summary>
        Private Function __BuildControlContentPlaceHolder2() As System.Web.UI.WebControls.ContentPlaceHolder
            Dim placeHolder As System.Web.UI.WebControls.ContentPlaceHolder = New System.Web.UI.WebControls.ContentPlaceHolder()
            Me.ContentPlaceHolder2 = placeHolder
            placeHolder.ID = "ContentPlaceHolder2"
            If Me.ContentTemplates IsNot Nothing Then
                __Template_ContentPlaceHolder2 = CType(Me.ContentTemplates("ContentPlaceHolder2"), System.Web.UI.ITemplate)
            End If
            If __Template_ContentPlaceHolder2 IsNot Nothing Then
                __Template_ContentPlaceHolder2.InstantiateIn(placeHolder)
            Else
                Dim parser As System.Web.UI.IParserAccessor = placeHolder
                parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
            End If
            Return placeHolder
        End Function

        ''' <summary>
        ''' Only the root node's font weight is styled here; the other node styles keep their skin
        ''' or default values.
        ''' </summary>
        Private Sub __BuildControlRootNodeStyle(ByVal style As System.Web.UI.WebControls.Style)
            style.Font.Bold = True
        End Sub

        ''' <summary>
        ''' Entries in the breadcrumb trail are joined with " | ", and the root entry is bold.
        ''' </summary>
        Private Function __BuildControlSiteMapPath1() As System.Web.UI.WebControls.SiteMapPath
            Dim path As System.Web.UI.WebControls.SiteMapPath = New System.Web.UI.WebControls.SiteMapPath()
            Me.SiteMapPath1 = path
            path.ApplyStyleSheetSkin(Me.Page)
            path.ID = "SiteMapPath1"
            path.PathSeparator = " | "
            __BuildControlRootNodeStyle(path.RootNodeStyle)
            Return path
        End Function

        ''' <summary>
        ''' DataSourceID names the data source by its ID string, so it must stay equal to the ID set
        ''' in __BuildControlSiteMapDataSource1. Border and background are fixed: 1-pixel solid
        ''' black on white.
        ''' </summary>
        Private Function __BuildControlTreeMenu() As System.Web.UI.WebControls.TreeView
            Dim tree As System.Web.UI.WebControls.TreeView = New System.Web.UI.WebControls.TreeView()
            Me.TreeMenu = tree
            tree.ApplyStyleSheetSkin(Me.Page)
            tree.ID = "TreeMenu"
            tree.DataSourceID = "SiteMapDataSource1"
            tree.BorderColor = System.Drawing.Color.Black
            tree.BorderStyle = System.Web.UI.WebControls.BorderStyle.Solid
            tree.BorderWidth = New System.Web.UI.WebControls.Unit(1.0R, System.Web.UI.WebControls.UnitType.Pixel)
            tree.BackColor = System.Drawing.Color.White
            Return tree
        End Function

        ''' <summary>
        ''' Same logic as the other placeholder, keyed by "ContentPlaceHolder1".
        ''' </summary>
        Private Function __BuildControlContentPlaceHolder1() As System.Web.UI.WebControls.ContentPlaceHolder
            Dim placeHolder As System.Web.UI.WebControls.ContentPlaceHolder = New System.Web.UI.WebControls.ContentPlaceHolder()
            Me.ContentPlaceHolder1 = placeHolder
            placeHolder.ID = "ContentPlaceHolder1"
            If Me.ContentTemplates IsNot Nothing Then
                __Template_ContentPlaceHolder1 = CType(Me.ContentTemplates("ContentPlaceHolder1"), System.Web.UI.ITemplate)
            End If
            If __Template_ContentPlaceHolder1 IsNot Nothing Then
                __Template_ContentPlaceHolder1.InstantiateIn(placeHolder)
            Else
                Dim parser As System.Web.UI.IParserAccessor = placeHolder
                parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
            End If
            Return placeHolder
        End Function

        ''' <summary>
        ''' Adds the form's children in render order: header markup, logo, login area with the
        ''' hidden status, data source and the second placeholder, then the breadcrumb path, the
        ''' tree menu and, in a table cell, the first placeholder.
        ''' </summary>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim form As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim image As System.Web.UI.WebControls.Image
            Dim status As System.Web.UI.WebControls.LoginStatus
            Dim source As System.Web.UI.WebControls.SiteMapDataSource
            Dim placeHolder2 As System.Web.UI.WebControls.ContentPlaceHolder
            Dim path As System.Web.UI.WebControls.SiteMapPath
            Dim tree As System.Web.UI.WebControls.TreeView
            Dim placeHolder1 As System.Web.UI.WebControls.ContentPlaceHolder
            Dim parser As System.Web.UI.IParserAccessor = form
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div id=""header"" style=""height: 50px"">" & vbCrLf & "            <div id=""title"" style=""z-index: 100"">" & vbCrLf & "                <h1>" & vbTab & vbTab & vbCrLf & vbTab & vbTab & vbCrLf & vbTab & vbTab & "</h1>" & vbCrLf & "                <br />" & vbCrLf & "                "))
            image = __BuildControlIMG1()
            parser.AddParsedSubObject(image)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            <div id=""login"">" & vbCrLf & "                "))
            status = __BuildControlLoginStatus1()
            parser.AddParsedSubObject(status)
            ' Rather than building a new string, this pulls a slice of the shared string resource:
            ' it starts at offset 0, and the later slice starts at 278, right where this one ends.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 278, True))
            source = __BuildControlSiteMapDataSource1()
            parser.AddParsedSubObject(source)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
            ' The second placeholder is built and added inside the login div, before the
            ' breadcrumb.
            placeHolder2 = __BuildControlContentPlaceHolder2()
            parser.AddParsedSubObject(placeHolder2)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            &nbsp; &nbsp;&nbsp;</div>" & vbCrLf & "        <div id=""breadcrumb"">" & vbCrLf & "            &nbsp;&nbsp;"))
            path = __BuildControlSiteMapPath1()
            parser.AddParsedSubObject(path)
            ' Next slice of the shared resource, from offset 278, placed between the breadcrumb
            ' path and the tree menu.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(278, 451, True))
            tree = __BuildControlTreeMenu()
            parser.AddParsedSubObject(tree)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            </td>" & vbCrLf & "            <td style=""vertical-align: top; width: 225px; "">" & vbCrLf & "            "))
            ' The first placeholder sits inside the table cell that follows the tree menu.
            placeHolder1 = __BuildControlContentPlaceHolder1()
            parser.AddParsedSubObject(placeHolder1)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            </tr>" & vbCrLf & "            </table>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return form
        End Function

        ''' <summary>
        ''' Writes the doctype and opening html tag as a literal, adds the head, opens body, adds
        ''' the form and closes both tags. The order cannot change without changing the page's HTML.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal ctrl As _masterpage_master)
            Dim head As System.Web.UI.HtmlControls.HtmlHead
            Dim form As System.Web.UI.HtmlControls.HtmlForm
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"" xml:lang=""en"" >" & vbCrLf))
            head = __BuildControlHead()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The base runs first. The string resource pointer must be set before the tree is built,
        ''' because the resource-based literals in the form read from it.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
