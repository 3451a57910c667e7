' Builds the plugin list page's control tree at runtime and fits it into the master page. The
' constructor loads the page's string resource and file dependencies once per application domain
' and keeps them in shared fields for later instances. FrameworkInitialize then points the page at
' that resource and calls __BuildControlTree. That method registers two content templates: one
' builds the horizontal filter menu, the other builds the plugin GridView, its empty-data message
' and the error label. The builders store GVPlugin and lblError in fields of the inherited
' SpamFilter_Pluginlist class, which fills them with data.
Imports System.Drawing
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class spamfilter_pluginlist_aspx
        Inherits Global.SpamFilter_Pluginlist
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Set after the first constructor run, so the resource read and dependency list below
        ''' happen only once and are shared by all instances through the two fields that follow.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/SpamFilter/Pluginlist.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Four entries, indices 0 to 3: the page, the master page and both code-behind
                ' files; a change to any of them makes the framework rebuild the page.
                Dim dependencies(3) As String
                dependencies(0) = "~/SpamFilter/Pluginlist.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SpamFilter/Pluginlist.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Unlike the shared setup above, this runs on every construction, so each new page
            ' instance sets the server script timeout again.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops the framework from binding Page_ methods by name; the base class's
        ''' Page_Load still runs because it is wired with Handles Me.Load.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Each of these small helpers applies one stylesheet class to a style object that
        ''' __BuildControlMainMenu passes in, so menu appearance comes from CSS.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control3(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control4(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control5(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control6(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        Private Sub __BuildControl__control7(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        ''' <summary>
        ''' The six item builders differ only in target page and caption; Text and Value carry the
        ''' same caption.
        ''' </summary>
        Private Function __BuildControl__control9() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SpamFilter/plugins.aspx"
            item.Text = "RegExp Filter"
            item.Value = "RegExp Filter"
            Return item
        End Function

        Private Function __BuildControl__control10() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SpamFilter/Links.aspx"
            item.Text = "Links Filter"
            item.Value = "Links Filter"
            Return item
        End Function

        Private Function __BuildControl__control11() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SpamFilter/Charakter.aspx"
            item.Text = "Charakterset Filter"
            item.Value = "Charakterset Filter"
            Return item
        End Function

        Private Function __BuildControl__control12() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SpamFilter/Attachment.aspx"
            item.Text = "Attachment Filter"
            item.Value = "Attachment Filter"
            Return item
        End Function

        Private Function __BuildControl__control13() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SpamFilter/DNSMX.aspx"
            item.Text = "DNSMX Entry Filter"
            item.Value = "DNSMX Entry Filter"
            Return item
        End Function

        Private Function __BuildControl__control14() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SpamFilter/DNSBlacklistFilter.aspx"
            item.Text = "DNS Blacklist Filter"
            item.Value = "DNS Blacklist Filter"
            Return item
        End Function

        ''' <summary>
        ''' Adds the six filter entries in a fixed order, which is the left-to-right order they
        ''' appear in the horizontal menu.
        ''' </summary>
        Private Sub __BuildControl__control8(ByVal __ctrl As MenuItemCollection)
            Dim regExpItem As MenuItem = __BuildControl__control9()
            __ctrl.Add(regExpItem)
            Dim linksItem As MenuItem = __BuildControl__control10()
            __ctrl.Add(linksItem)
            Dim charsetItem As MenuItem = __BuildControl__control11()
            __ctrl.Add(charsetItem)
            Dim attachmentItem As MenuItem = __BuildControl__control12()
            __ctrl.Add(attachmentItem)
            Dim dnsMxItem As MenuItem = __BuildControl__control13()
            __ctrl.Add(dnsMxItem)
            Dim blacklistItem As MenuItem = __BuildControl__control14()
            __ctrl.Add(blacklistItem)
        End Sub

        Private Sub __BuildControl__control15(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        ''' <summary>
        ''' Stores the new menu in the MainMenu field before configuring it, then applies the style
        ''' helpers; MaximumDynamicDisplayLevels 2 allows up to two levels of pop-out submenus below
        ''' the static row.
        ''' </summary>
        Private Function __BuildControlMainMenu() As Menu
            Dim menuControl As New Menu()
            MainMenu = menuControl
            menuControl.TemplateControl = Me
            menuControl.ApplyStyleSheetSkin(Me)
            menuControl.ID = "MainMenu"
            menuControl.DynamicEnableDefaultPopOutImage = False
            menuControl.MaximumDynamicDisplayLevels = 2
            menuControl.Orientation = Orientation.Horizontal
            menuControl.StaticEnableDefaultPopOutImage = False
            ' Places the menu absolutely, 216 pixels from the left and 40 from the top, with
            ' z-index 100 so it draws above overlapping content.
            CType(menuControl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            __BuildControl__control2(menuControl.StaticMenuStyle)
            __BuildControl__control3(menuControl.StaticMenuItemStyle)
            __BuildControl__control4(menuControl.DynamicHoverStyle)
            __BuildControl__control5(menuControl.DynamicMenuStyle)
            __BuildControl__control6(menuControl.StaticSelectedStyle)
            __BuildControl__control7(menuControl.DynamicMenuItemStyle)
            __BuildControl__control8(menuControl.Items)
            __BuildControl__control15(menuControl.StaticHoverStyle)
            Return menuControl
        End Function

        ''' <summary>
        ''' Template body for ContentPlaceHolder2: the menu framed by whitespace literals, added as
        ''' parsed children so they render in this order.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim menuControl As Menu
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            menuControl = __BuildControlMainMenu()
            parser.AddParsedSubObject(menuControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Adding the literal as a parsed child replaces the Text value Label with the German
        ''' message, because a Label with no child controls takes a literal child as its text.
        ''' </summary>
        Private Function __BuildControl__control17() As Label
            Dim emptyLabel As New Label()
            emptyLabel.TemplateControl = Me
            emptyLabel.ApplyStyleSheetSkin(Me)
            emptyLabel.ID = "Label10"
            emptyLabel.Text = "Label"
            Dim parser As IParserAccessor = emptyLabel
            parser.AddParsedSubObject(New LiteralControl("Es existieren keine Plugins."))
            Return emptyLabel
        End Function

        ''' <summary>
        ''' Template body for EmptyDataTemplate, which the GridView instantiates only when it is
        ''' bound to zero rows, such as an empty plugin list.
        ''' </summary>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim emptyLabel As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            emptyLabel = __BuildControl__control17()
            parser.AddParsedSubObject(emptyLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        Private Sub __BuildControl__control18(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "row1"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        Private Sub __BuildControl__control19(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-header"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        Private Sub __BuildControl__control20(ByVal __ctrl As TableItemStyle)
            __ctrl.Font.Size = FontUnit.Small
        End Sub

        ''' <summary>
        ''' Creates GVPlugin with sorting and paging at 15 rows, so 32 plugins give three pages of
        ''' 15, 15 and 2; the field is assigned first so the code-behind handlers reach this
        ''' instance.
        ''' </summary>
        Private Function __BuildControlGVPlugin() As GridView
            Dim grid As New GridView()
            GVPlugin = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16))
            grid.ID = "GVPlugin"
            grid.AllowSorting = True
            grid.BorderColor = Color.White
            grid.BorderStyle = BorderStyle.None
            grid.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            grid.CellPadding = 2
            grid.PageSize = 15
            grid.Width = New Unit(120.0R, UnitType.Percentage)
            grid.AllowPaging = True
            __BuildControl__control18(grid.RowStyle)
            __BuildControl__control19(grid.HeaderStyle)
            __BuildControl__control20(grid.PagerStyle)
            Return grid
        End Function

        ''' <summary>
        ''' Creates lblError in dark red with no initial text, so nothing shows until the
        ''' code-behind sets Text after a failure.
        ''' </summary>
        Private Function __BuildControllblError() As Label
            Dim errorLabel As New Label()
            lblError = errorLabel
            errorLabel.TemplateControl = Me
            errorLabel.ApplyStyleSheetSkin(Me)
            errorLabel.ID = "lblError"
            errorLabel.ForeColor = Color.DarkRed
            Return errorLabel
        End Function

        ''' <summary>
        ''' Template body for ContentPlaceHolder1: static markup, the grid, then the error label and
        ''' closing tags, in rendering order.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim grid As GridView
            Dim errorLabel As Label
            Dim parser As IParserAccessor = __ctrl
            ' Inserts 488 characters from the page's string resource starting at offset 0, read
            ' through the pointer that FrameworkInitialize sets.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 488, True))
            grid = __BuildControlGVPlugin()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            errorLabel = __BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf & "    "))
        End Sub

        ''' <summary>
        ''' Sets the master page and title, then registers content templates under placeholder IDs
        ''' that must match ContentPlaceHolder controls in the master page, or the framework rejects
        ''' the page.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_pluginlist_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Pluginlist"
            InitializeCulture()
            AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters: the string resource pointer must be set before __BuildControlTree, whose
        ''' resource-based literal reads from it; then file dependencies are registered and request
        ''' validation is enabled for form, query and cookie values.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return 2032450116
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
