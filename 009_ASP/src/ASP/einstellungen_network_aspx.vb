' Builds the control tree for the network settings page on top of the network code-behind class,
' which holds the load and click handlers. The constructor fills shared resources once per type.
' FrameworkInitialize then sets the master page and registers two content templates. Their
' builders create each server control, store it in the matching inherited field, and interleave it
' with literal HTML. ContentPlaceHolder1 gets the port fields, check buttons, address list, save
' button and message labels, and ContentPlaceHolder2 gets the horizontal settings menu.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class einstellungen_network_aspx
        Inherits Global.network
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Shared guard for the one-time setup in the constructor. The first instance fills
        ''' __stringResource and __fileDependencies, and every later instance of this page type
        ''' reuses them.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Sets the virtual path on every instance, but reads the string resource and builds the
        ''' dependency list only while __initialized is still False.
        ''' </summary>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Einstellungen/network.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' A bound of 3 gives four slots, indices 0 to 3: the page, the master page and
                ' both code files. The wrapped list is added to each instance in
                ' FrameworkInitialize.
                Dim dependencies(3) As String
                dependencies(0) = "~/Einstellungen/network.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/Einstellungen/network.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Runs on every construction, outside the guard. ScriptTimeout is measured in seconds.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False keeps Page_Load from being bound by its name, so network's handlers run only
        ''' through their Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Each control builder stores the new control in the inherited field before returning, so
        ''' network's Page_Load and click handlers can reach it. The skin is applied before ID and
        ''' Text, so the values set afterwards take precedence over the skin.
        ''' </summary>
        Private Function __BuildControltxtPortPlugin() As TextBox
            Dim ctrl As New TextBox()
            Me.txtPortPlugin = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPortPlugin"
            Return ctrl
        End Function

        ''' <summary>
        ''' Its Click runs btnPortPlugin_Click, which parses txtPortPlugin and passes the number to
        ''' checkport only if the parse succeeds.
        ''' </summary>
        Private Function __BuildControlbtnPortPlugin() As Button
            Dim ctrl As New Button()
            Me.btnPortPlugin = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnPortPlugin"
            ctrl.Text = "Check Port"
            Return ctrl
        End Function

        Private Function __BuildControlLabel1() As Label
            Dim ctrl As New Label()
            Me.Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Zur Kommunikation mit dem Outlook Plugin"
            Return ctrl
        End Function

        Private Function __BuildControltxtPortAdmin() As TextBox
            Dim ctrl As New TextBox()
            Me.txtPortAdmin = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPortAdmin"
            Return ctrl
        End Function

        ''' <summary>
        ''' Its Click runs btnPortAdmin_Click, which works the same way as the plugin button but
        ''' reads txtPortAdmin.
        ''' </summary>
        Private Function __BuildControlbtnPortAdmin() As Button
            Dim ctrl As New Button()
            Me.btnPortAdmin = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnPortAdmin"
            ctrl.Text = "Check Port"
            Return ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim ctrl As New Label()
            Me.Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "Verbindungsport für Remote-Administation eines Lanmetor Antispam Desktop"
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts with no items. On the first request, Page_Load adds the saved address as item 0
        ''' and selects it, then adds each local address not already listed. btnSave_Click reads
        ''' SelectedItem.Text from this list.
        ''' </summary>
        Private Function __BuildControlddlIP() As DropDownList
            Dim ctrl As New DropDownList()
            Me.ddlIP = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlIP"
            ctrl.Width = New Unit(120.0, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' When checked, checkport binds the port on every address listed in ddlIP instead of only
        ''' the first host address. Page_Load disables this box when the host reports one address or
        ''' fewer.
        ''' </summary>
        Private Function __BuildControlcbIP() As CheckBox
            Dim ctrl As New CheckBox()
            Me.cbIP = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbIP"
            ctrl.Text = "Alle IPs verwenden"
            Return ctrl
        End Function

        ''' <summary>
        ''' Its Click runs btnSave_Click, which copies both port texts, the selected address and
        ''' this page's checkbox state into a settings object and saves it.
        ''' </summary>
        Private Function __BuildControlbtnSave() As Button
            Dim ctrl As New Button()
            Me.btnSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSave"
            ctrl.Text = "übernehmen"
            Return ctrl
        End Function

        ''' <summary>
        ''' network's handlers write exception messages here, both from loading and saving settings
        ''' and from the socket bind in checkport.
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
        ''' checkport writes its success message here after a bind succeeds.
        ''' </summary>
        Private Function __BuildControllblInfo() As Label
            Dim ctrl As New Label()
            Me.lblInfo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblInfo"
            ctrl.ForeColor = System.Drawing.Color.Green
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills ContentPlaceHolder1. The order of AddParsedSubObject calls is the render order, so
        ''' each literal closes the table cell of the control before it and opens the next one.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The opening markup comes from the shared string resource. It depends on
            ' FrameworkInitialize calling SetStringResourcePointer before the tree is built.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4095, 662, True))
            parser.AddParsedSubObject(__BuildControltxtPortPlugin())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td style=""width: 64px"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlbtnPortPlugin())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlLabel1())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""width: 158px"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControltxtPortAdmin())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td style=""width: 64px"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlbtnPortAdmin())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td>" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlLabel2())
            ' Closes the admin row, emits an empty three-column spacer row, and opens the
            ' full-width cell that holds ddlIP and cbIP.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"">" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlddlIP())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlcbIP())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"">" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""text-align: right"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlbtnSave())
            ' Opens a left-aligned row so lblError and lblInfo, separated by a line break, sit
            ' under the right-aligned save button.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""text-align: left"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControllblError())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControllblInfo())
            ' Closes the table and the surrounding div and fieldset elements opened in the
            ' resource markup at the start of this method.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        <br />" & vbCrLf & "        <br />" & vbCrLf & "        &nbsp;<br />" & vbCrLf & "    </div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        Private Sub __BuildControlStaticMenuStyle(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControlStaticMenuItemStyle(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControlDynamicHoverStyle(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControlDynamicMenuStyle(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControlStaticSelectedStyle(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        Private Sub __BuildControlDynamicMenuItemStyle(ByVal __ctrl As MenuItemStyle)
            ' Strikeout is set explicitly to False on pop-up items, besides the CSS class.
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        Private Function __BuildControlParserItem() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/Einstellungen/Parser.aspx"
            item.Text = "Parser"
            item.Value = "Parser"
            Return item
        End Function

        Private Function __BuildControlLoggingItem() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/Einstellungen/logging.aspx"
            item.Text = "Log&Archivierung"
            item.Value = "Log&Archivierung"
            Return item
        End Function

        ''' <summary>
        ''' Selected is True only on this item, marking the current page in the menu.
        ''' StaticSelectedStyle applies menuSelectedItem to it.
        ''' </summary>
        Private Function __BuildControlNetworkItem() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/Einstellungen/network.aspx"
            item.Selected = True
            item.Text = "Netzwerk"
            item.Value = "Netzwerk"
            Return item
        End Function

        Private Function __BuildControlMailArchivingItem() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/Einstellungen/MailArchiving.aspx"
            item.Text = "EmailArchivierung"
            item.Value = "Email Archivierung"
            Return item
        End Function

        ''' <summary>
        ''' Items are added in display order: Parser, logging, network, mail archiving.
        ''' </summary>
        Private Sub __BuildControlMenuItems(ByVal __ctrl As MenuItemCollection)
            __ctrl.Add(__BuildControlParserItem())
            __ctrl.Add(__BuildControlLoggingItem())
            __ctrl.Add(__BuildControlNetworkItem())
            __ctrl.Add(__BuildControlMailArchivingItem())
        End Sub

        Private Sub __BuildControlStaticHoverStyle(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        ''' <summary>
        ''' Builds the settings menu placed in ContentPlaceHolder2. Each style builder only assigns
        ''' a CSS class, so the look depends on the stylesheet.
        ''' </summary>
        Private Function __BuildControlMainMenu() As Menu
            Dim ctrl As New Menu()
            Me.MainMenu = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainMenu"
            ctrl.DynamicEnableDefaultPopOutImage = False
            ' Allows at most two levels of pop-out menus. The four items built here have no
            ' children.
            ctrl.MaximumDynamicDisplayLevels = 2
            ctrl.Orientation = Orientation.Horizontal
            ctrl.StaticEnableDefaultPopOutImage = False
            ' The style is set as a raw attribute through IAttributeAccessor and rendered as
            ' given. It positions the menu absolutely at 216px from the left and 40px from the
            ' top, above other content.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            __BuildControlStaticMenuStyle(ctrl.StaticMenuStyle)
            __BuildControlStaticMenuItemStyle(ctrl.StaticMenuItemStyle)
            __BuildControlDynamicHoverStyle(ctrl.DynamicHoverStyle)
            __BuildControlDynamicMenuStyle(ctrl.DynamicMenuStyle)
            __BuildControlStaticSelectedStyle(ctrl.StaticSelectedStyle)
            __BuildControlDynamicMenuItemStyle(ctrl.DynamicMenuItemStyle)
            __BuildControlMenuItems(ctrl.Items)
            __BuildControlStaticHoverStyle(ctrl.StaticHoverStyle)
            Return ctrl
        End Function

        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlMainMenu())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Sets the master page and title, then registers the builders for both placeholders. The
        ''' builders run when the master page instantiates the templates, not at this point.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As einstellungen_network_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Netzwerkeinstellungen"
            Me.InitializeCulture()
            ' The placeholder IDs must match ContentPlaceHolder controls in MasterPage.master.
            ' Otherwise the content cannot be placed.
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            ' Only whitespace literals are added directly to the page. All visible content goes
            ' through the two templates.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters: the string resource pointer must be set before __BuildControlTree runs,
        ''' because __BuildControlContent1 reads from it. Request validation is switched on last.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so input values are checked against potentially
            ' dangerous content when network's code reads form fields.
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return -1998417993
        End Function

        ''' <summary>
        ''' Delegates to the base Page, which runs the full page lifecycle, including network's
        ''' Page_Load and click handlers.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
