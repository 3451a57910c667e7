' Builds the control tree for a page that lists blacklisted senders and offers fields to add or
' remove entries, all placed inside a master page. FrameworkInitialize is the entry point: it
' points the page at the shared string resource, calls __BuildControlTree, and then attaches the
' file dependencies. __BuildControlTree registers two content builders. The first builds a paged,
' sortable grid with a checkbox column, name and email text boxes, and insert and delete buttons.
' The second builds a horizontal menu and a row of link buttons that post to sibling pages. Each
' builder stores its control in an inherited field such as GVBlack or txtName, and no event
' handler or data binding is attached in this file.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' The builders assign fields like GVBlack, txtMail and LinkButton6, so newaccountblack must
    ''' declare every one of them. Implementing IHttpHandler lets the runtime hand requests directly
    ''' to an instance through ProcessRequest.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class smtpin_blacklist_aspx
        Inherits Global.newaccountblack
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' This flag is shared by all instances. It is set to True only after both shared fields
        ''' below have been filled, so later instances skip the resource read and the dependency
        ''' setup.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' This field holds the string resource read once from the page's assembly.
        ''' FrameworkInitialize passes it to SetStringResourcePointer, which lets
        ''' CreateResourceBasedLiteralControl slice static markup out of it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' This field holds the wrapped form of the four dependency paths. FrameworkInitialize adds
        ''' it to every instance, so the runtime tracks changes to the page, its code file and the
        ''' master page with its code file.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' The constructor runs once per request instance. Only the first instance of the type does
        ''' the shared setup inside the If block.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' The app-relative path must be set before any "~" URL is resolved or the string
            ' resource is read.
            Me.AppRelativeVirtualPath = "~/SMTPIN/Blacklist.aspx"
            If Not smtpin_blacklist_aspx.__initialized Then
                smtpin_blacklist_aspx.__stringResource = Me.ReadStringResource()
                ' VB array bounds are inclusive, so dependencies(3) has four slots, indexes 0 to
                ' 3, one for each file listed below.
                Dim dependencies(3) As String
                dependencies(0) = "~/SMTPIN/Blacklist.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SMTPIN/Blacklist.aspx.vb"
                smtpin_blacklist_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                smtpin_blacklist_aspx.__initialized = True
            End If
            ' This line sits outside the initialization guard, so it runs for every instance and
            ' applies to the request that instance serves.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not hooked up by their names. Any
        ''' page event logic has to be attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' This builds the message label for the grid's empty-data template. A new, separate label
        ''' is created each time the template is instantiated, and it is not stored in a field. It
        ''' can only be reached by searching the template container.
        ''' </summary>
        Private Function __BuildControl__control3() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label10"
            ctrl.Text = "Label"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Es gibt keine Absender die in die Blackliste eingetragen wurden."))
            Return ctrl
        End Function

        ''' <summary>
        ''' This is the EmptyDataTemplate body. The grid instantiates it instead of rows when its
        ''' data source yields no rows. The whitespace literals only reproduce the markup's
        ''' indentation.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim emptyLabel As Label = Me.__BuildControl__control3()
            parser.AddParsedSubObject(emptyLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Every data row gets its own checkbox with the ID "Check". This does not clash, because
        ''' each GridViewRow is a naming container and so gives each copy a distinct client ID.
        ''' </summary>
        Private Function __BuildControl__control7() As CheckBox
            Dim ctrl As New CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Check"
            Return ctrl
        End Function

        ''' <summary>
        ''' This is the ItemTemplate body of the checkbox column. The grid calls it once per data
        ''' row, and each call creates a fresh CheckBox.
        ''' </summary>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim check As CheckBox = Me.__BuildControl__control7()
            parser.AddParsedSubObject(check)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' The extractor argument is Nothing, so this template supports one-way instantiation only
        ''' and gives no values back for two-way binding.
        ''' </summary>
        Private Function __BuildControl__control5() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6), Nothing)
            Return field
        End Function

        ''' <summary>
        ''' This adds the only declared column. AutoGenerateColumns keeps its default, so any data
        ''' columns are produced from the bound source and follow this checkbox column.
        ''' </summary>
        Private Sub __BuildControl__control4(ByVal __ctrl As DataControlFieldCollection)
            Dim field As TemplateField = Me.__BuildControl__control5()
            __ctrl.Add(field)
        End Sub

        ''' <summary>
        ''' This style is applied to data rows. It centers the cells and uses the "row1" CSS class.
        ''' </summary>
        Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "row1"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        ''' <summary>
        ''' This style is applied to the header row and gives it the grid-header class with centered
        ''' text.
        ''' </summary>
        Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-header"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        ''' <summary>
        ''' This style is applied to the pager row only and shrinks its font.
        ''' </summary>
        Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
            __ctrl.Font.Size = FontUnit.Small
        End Sub

        ''' <summary>
        ''' The control is assigned to GVBlack before it is configured, so the field and the tree
        ''' share one instance. With PageSize 15 and, for example, 40 rows, the pages hold 15, 15
        ''' and 10 rows. Paging and sorting are switched on, but no handlers are wired here. They
        ''' only take effect through a data source control or handlers attached to GVBlack.
        ''' </summary>
        Private Function __BuildControlGVBlack() As GridView
            Dim ctrl As New GridView()
            Me.GVBlack = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            ctrl.ID = "GVBlack"
            ctrl.AllowSorting = True
            ctrl.BorderColor = System.Drawing.Color.White
            ctrl.BorderStyle = BorderStyle.None
            ' One Unit variable is reused: first for a zero-pixel border, then for a width of 100
            ' percent.
            Dim size As Unit = New Unit(0.0R, UnitType.Pixel)
            ctrl.BorderWidth = size
            ctrl.CellPadding = 2
            ctrl.PageSize = 15
            size = New Unit(100.0R, UnitType.Percentage)
            ctrl.Width = size
            ctrl.AllowPaging = True
            Me.__BuildControl__control4(ctrl.Columns)
            Me.__BuildControl__control8(ctrl.RowStyle)
            Me.__BuildControl__control9(ctrl.HeaderStyle)
            Me.__BuildControl__control10(ctrl.PagerStyle)
            Return ctrl
        End Function

        ''' <summary>
        ''' Like every builder here, this one calls ApplyStyleSheetSkin before setting properties,
        ''' so values set afterwards override whatever a theme skin supplies.
        ''' </summary>
        Private Function __BuildControlLabel1() As Label
            Dim ctrl As New Label()
            Me.Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Name:"
            Return ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim ctrl As New Label()
            Me.Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "Email:"
            Return ctrl
        End Function

        ''' <summary>
        ''' The text box has no initial text or validator. Whatever the user types comes back on
        ''' postback under the ID "txtName".
        ''' </summary>
        Private Function __BuildControltxtName() As TextBox
            Dim ctrl As New TextBox()
            Me.txtName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtName"
            Return ctrl
        End Function

        Private Function __BuildControltxtMail() As TextBox
            Dim ctrl As New TextBox()
            Me.txtMail = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtMail"
            Return ctrl
        End Function

        ''' <summary>
        ''' The buttons receive only an ID and a caption. Without a Click handler, pressing them
        ''' just posts the page back.
        ''' </summary>
        Private Function __BuildControlbtnInsert() As Button
            Dim ctrl As New Button()
            Me.btnInsert = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnInsert"
            ctrl.Text = "Eintragen"
            Return ctrl
        End Function

        Private Function __BuildControlbtnDelete() As Button
            Dim ctrl As New Button()
            Me.btnDelete = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnDelete"
            ctrl.Text = "Löschen"
            Return ctrl
        End Function

        ''' <summary>
        ''' The text is left empty, so this label renders nothing until code sets it. The dark red
        ''' color applies to whatever error text is assigned.
        ''' </summary>
        Private Function __BuildControllblError() As Label
            Dim ctrl As New Label()
            Me.lblError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblError"
            ctrl.ForeColor = System.Drawing.Color.DarkRed
            Return ctrl
        End Function

        ''' <summary>
        ''' The placeholder text "Infomessage" shows as-is until code replaces or hides it.
        ''' </summary>
        Private Function __BuildControlInfomessage() As Label
            Dim ctrl As New Label()
            Me.Infomessage = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Infomessage"
            ctrl.Text = "Infomessage"
            Return ctrl
        End Function

        ''' <summary>
        ''' This fills ContentPlaceHolder1. The order of the AddParsedSubObject calls is the render
        ''' order, so moving a call moves the control within the surrounding HTML. The
        ''' resource-based literals carry the larger static HTML blocks taken from the shared string
        ''' resource.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6976, 859, True))
            Dim grid As GridView = Me.__BuildControlGVBlack()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7835, 359, True))
            Dim nameLabel As Label = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(nameLabel)
            ' These non-breaking spaces pad the gap between the Name and Email captions so they
            ' sit roughly above the two text boxes that follow the line break.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
            Dim mailLabel As Label = Me.__BuildControlLabel2()
            parser.AddParsedSubObject(mailLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            Dim nameBox As TextBox = Me.__BuildControltxtName()
            parser.AddParsedSubObject(nameBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                    "))
            Dim mailBox As TextBox = Me.__BuildControltxtMail()
            parser.AddParsedSubObject(mailBox)
            ' This closes the input cell and opens a cell spanning two columns that holds both
            ' buttons.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td colspan=""2"">" & vbCrLf & "                    "))
            Dim insertButton As Button = Me.__BuildControlbtnInsert()
            parser.AddParsedSubObject(insertButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim deleteButton As Button = Me.__BuildControlbtnDelete()
            parser.AddParsedSubObject(deleteButton)
            ' This ends the button row and starts a full-width row of three columns for the error
            ' label.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "         <tr>" & vbCrLf & "             <td colspan=""3"">" & vbCrLf & "                 "))
            Dim errorLabel As Label = Me.__BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8194, 479, True))
            Dim infoLabel As Label = Me.__BuildControlInfomessage()
            parser.AddParsedSubObject(infoLabel)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Static means the top-level items that are always visible. The dynamic styles below apply
        ''' to the pop-out submenus.
        ''' </summary>
        Private Sub __BuildControl__control11(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control12(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control13(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control14(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control15(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        ''' <summary>
        ''' Strikeout is set to False explicitly, so popup items never render struck-through, even
        ''' if a theme skin sets it.
        ''' </summary>
        Private Sub __BuildControl__control16(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        ''' <summary>
        ''' NavigateUrl makes this a plain link, so clicking the item navigates away instead of
        ''' raising a postback MenuItemClick.
        ''' </summary>
        Private Function __BuildControl__control18() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPIN/smtpin.aspx"
            item.Text = "Allgemein"
            item.Value = "Allgemein"
            Return item
        End Function

        ''' <summary>
        ''' This item starts out selected, so StaticSelectedStyle applies to it. Its Value differs
        ''' from its Text, and code reading the selection sees the Value string.
        ''' </summary>
        Private Function __BuildControl__control19() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPIN/Proxy.aspx"
            item.Selected = True
            item.Text = "Proxy und Filter"
            item.Value = "Zeitplanung"
            Return item
        End Function

        ''' <summary>
        ''' Items appear in the menu in the order they are added.
        ''' </summary>
        Private Sub __BuildControl__control17(ByVal __ctrl As MenuItemCollection)
            Dim generalItem As MenuItem = Me.__BuildControl__control18()
            __ctrl.Add(generalItem)
            Dim proxyItem As MenuItem = Me.__BuildControl__control19()
            __ctrl.Add(proxyItem)
        End Sub

        Private Sub __BuildControl__control20(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        ''' <summary>
        ''' The menu is horizontal and can open two levels of pop-outs. Both default pop-out arrow
        ''' images are turned off.
        ''' </summary>
        Private Function __BuildControlMainMenu() As Menu
            Dim ctrl As New Menu()
            Me.MainMenu = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainMenu"
            ctrl.DynamicEnableDefaultPopOutImage = False
            ctrl.MaximumDynamicDisplayLevels = 2
            ctrl.Orientation = Orientation.Horizontal
            ctrl.StaticEnableDefaultPopOutImage = False
            ' Setting the attribute through IAttributeAccessor writes it as a raw style attribute,
            ' which places the menu absolutely above the other content.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            Me.__BuildControl__control11(ctrl.StaticMenuStyle)
            Me.__BuildControl__control12(ctrl.StaticMenuItemStyle)
            Me.__BuildControl__control13(ctrl.DynamicHoverStyle)
            Me.__BuildControl__control14(ctrl.DynamicMenuStyle)
            Me.__BuildControl__control15(ctrl.StaticSelectedStyle)
            Me.__BuildControl__control16(ctrl.DynamicMenuItemStyle)
            Me.__BuildControl__control17(ctrl.Items)
            Me.__BuildControl__control20(ctrl.StaticHoverStyle)
            Return ctrl
        End Function

        ''' <summary>
        ''' PostBackUrl makes this a cross-page postback: the form is posted to the target page
        ''' rather than back to this one. The link buttons differ only in ID, target and caption.
        ''' </summary>
        Private Function __BuildControlLinkButton1() As LinkButton
            Dim ctrl As New LinkButton()
            Me.LinkButton1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton1"
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.White
            ctrl.PostBackUrl = "~/SMTPIN/proxy.aspx"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Proxyeigenschaften"))
            Return ctrl
        End Function

        Private Function __BuildControlLinkButton2() As LinkButton
            Dim ctrl As New LinkButton()
            Me.LinkButton2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton2"
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.White
            ctrl.PostBackUrl = "~/SMTPIN/filter.aspx"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Filtereigenschaften"))
            Return ctrl
        End Function

        Private Function __BuildControlLinkButton3() As LinkButton
            Dim ctrl As New LinkButton()
            Me.LinkButton3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton3"
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.White
            ctrl.PostBackUrl = "~/SMTPIN/Whitelist.aspx"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Whitelist"))
            Return ctrl
        End Function

        ''' <summary>
        ''' This is the one link that is not white and the one whose target is this page's own path.
        ''' It posts back to the same page.
        ''' </summary>
        Private Function __BuildControlLinkButton4() As LinkButton
            Dim ctrl As New LinkButton()
            Me.LinkButton4 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton4"
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.FromArgb(57, 110, 170)
            ctrl.PostBackUrl = "~/SMTPIN/Blacklist.aspx"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Blacklist"))
            Return ctrl
        End Function

        Private Function __BuildControlLinkButton5() As LinkButton
            Dim ctrl As New LinkButton()
            Me.LinkButton5 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton5"
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.White
            ctrl.PostBackUrl = "~/SMTPIN/Members.aspx"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Mitglieder"))
            Return ctrl
        End Function

        Private Function __BuildControlLinkButton6() As LinkButton
            Dim ctrl As New LinkButton()
            Me.LinkButton6 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton6"
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.White
            ctrl.PostBackUrl = "~/SMTPIN/Relay.aspx"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Relay"))
            Return ctrl
        End Function

        ''' <summary>
        ''' This fills ContentPlaceHolder2 with the menu and a table of six link buttons. The
        ''' table's single cell spans eight columns and three rows, and the trailing empty rows fill
        ''' out that span.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim menu As Menu = Me.__BuildControlMainMenu()
            parser.AddParsedSubObject(menu)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <table style=""z-index: 102; left: 248px; width: 576px; position: absolute; top: 64px;" & vbCrLf & "        border-collapse: collapse; height: 1px"">" & vbCrLf & "        <tr>" & vbCrLf & "            <td colspan=""8"" rowspan=""3"" style=""width: 574px; height: 15px"">" & vbCrLf & "                "))
            Dim proxyLink As LinkButton = Me.__BuildControlLinkButton1()
            parser.AddParsedSubObject(proxyLink)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            Dim filterLink As LinkButton = Me.__BuildControlLinkButton2()
            parser.AddParsedSubObject(filterLink)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            Dim whitelistLink As LinkButton = Me.__BuildControlLinkButton3()
            parser.AddParsedSubObject(whitelistLink)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            Dim blacklistLink As LinkButton = Me.__BuildControlLinkButton4()
            parser.AddParsedSubObject(blacklistLink)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            Dim membersLink As LinkButton = Me.__BuildControlLinkButton5()
            parser.AddParsedSubObject(membersLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim relayLink As LinkButton = Me.__BuildControlLinkButton6()
            parser.AddParsedSubObject(relayLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "    </table>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Setting MasterPageFile here runs inside FrameworkInitialize, which comes before PreInit,
        ''' where the master page must already be known.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As smtpin_blacklist_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Blackliste"
            ' InitializeCulture runs before any content template is registered, so the builders
            ' below see the request's culture.
            Me.InitializeCulture()
            ' The placeholder IDs must match ContentPlaceHolder IDs in the master page. The master
            ' page instantiates these templates later, not at this point.
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            ' These two line breaks are the only direct children added to the page itself. All
            ' visible content comes through the two content templates.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' The order matters here. The resource pointer must be set before any resource-based
        ''' literal is built, the tree is built next, and only then are the dependencies attached.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(smtpin_blacklist_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(smtpin_blacklist_aspx.__fileDependencies)
            ' ValidateInput turns on request validation, so reading form, query string or cookie
            ' values that look like markup raises an exception when they are accessed.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' This returns a fixed value tied to the page type. It must not be changed by hand.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -825012695
        End Function

        ''' <summary>
        ''' This override adds no behaviour of its own; the base page runs the whole lifecycle.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
