' Builds the control tree for the SMTP inbound proxy settings page, which renders inside
' ~/MasterPage.master through two content templates. The first constructor call fills the shared
' string resource and the file-dependency list; every instance reuses them afterwards.
' FrameworkInitialize then points the page at that resource, builds the tree through
' __BuildControlTree and registers the dependencies, in that order. ContentPlaceHolder1 gets the
' gateway checkbox, mail-count textbox, save button and error label, and ContentPlaceHolder2 gets
' a horizontal menu plus six link buttons to sibling SMTPIN pages. Each named-control builder
' stores its control in a field inherited from Global.Proxy, where page logic can reach it.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class smtpin_proxy_aspx
        Inherits Global.Proxy
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by all instances in the application domain. It stays False until the first
        ''' constructor run fills __stringResource and __fileDependencies, so later instances skip
        ''' that work.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's literal HTML. FrameworkInitialize hands it to SetStringResourcePointer,
        ''' and CreateResourceBasedLiteralControl reads slices of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped once in the constructor and registered again on every instance by
        ''' AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        Public Sub New()
            Me.AppRelativeVirtualPath = "~/SMTPIN/Proxy.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 3 gives four slots, 0 through 3, one for each path below.
                Dim dependencies As String() = New String(3) {}
                dependencies(0) = "~/SMTPIN/Proxy.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SMTPIN/Proxy.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' Set only after both shared values are filled, so the flag never reads True while
                ' either one is still missing.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 s is about 347 days. It is applied on every
            ' construction, outside the one-time block.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False stops ASP.NET from wiring handlers such as Page_Load by method name, so handlers
        ''' for this page must be attached with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Assigns the new checkbox to the inherited field first. ApplyStyleSheetSkin runs before
        ''' ID and Text are set, so the explicit values here win over any theme skin.
        ''' </summary>
        Private Function __BuildControlcbInboundGateway() As CheckBox
            Dim ctrl As New CheckBox()
            cbInboundGateway = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbInboundGateway"
            ctrl.Text = "SMTP Inbound Gateway aktivieren"
            ctrl.Width = New Unit(200.0, UnitType.Pixel)
            Return ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim ctrl As New Label()
            Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "Max. Anzahl von Mails:"
            Return ctrl
        End Function

        ''' <summary>
        ''' No initial text is set, so the box starts empty unless other code fills it.
        ''' </summary>
        Private Function __BuildControltxtAmount() As TextBox
            Dim ctrl As New TextBox()
            txtAmount = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtAmount"
            Return ctrl
        End Function

        Private Function __BuildControlbtnSave() As Button
            Dim ctrl As New Button()
            btnSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSave"
            ctrl.Text = "übernehmen"
            Return ctrl
        End Function

        ''' <summary>
        ''' The error label gets only its colour here and starts with no text.
        ''' </summary>
        Private Function __BuildControllblError() As Label
            Dim ctrl As New Label()
            lblError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblError"
            ctrl.ForeColor = System.Drawing.Color.DarkRed
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills ContentPlaceHolder1. The AddParsedSubObject calls set render order, so the literal
        ''' fragments and controls must stay interleaved exactly like this to keep the surrounding
        ''' table, div and fieldset tags balanced.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim gatewayCheckBox As CheckBox
            Dim amountLabel As Label
            Dim amountTextBox As TextBox
            Dim saveButton As Button
            Dim errorLabel As Label
            Dim parser As IParserAccessor = __ctrl
            ' Takes 694 characters starting at offset 10424 of the shared string resource as
            ' literal markup. True marks that slice as ASCII-only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10424, 694, True))
            gatewayCheckBox = __BuildControlcbInboundGateway()
            parser.AddParsedSubObject(gatewayCheckBox)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td colspan=""3"" style=""width: 639px; height: 15px"">" & vbCrLf & "                            "))
            amountLabel = __BuildControlLabel2()
            parser.AddParsedSubObject(amountLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            amountTextBox = __BuildControltxtAmount()
            parser.AddParsedSubObject(amountTextBox)
            ' The second slice starts where the first ends (10424 + 694 = 11118) and runs 680
            ' characters. It is not flagged ASCII-only and sits between the textbox and the save
            ' button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11118, 680, False))
            saveButton = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                "))
            errorLabel = __BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "            </fieldset>" & vbCrLf & "            </div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Each helper from here through __BuildControl__control7 sets a CSS class on one menu
        ''' style object; __BuildControlMainMenu passes in the matching style property.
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
            ' Strikeout is turned off explicitly on dynamic menu items.
            __ctrl.Font.Strikeout = False
        End Sub

        Private Function __BuildControl__control9() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPIN/smtpin.aspx"
            item.Text = "Allgemein"
            item.Value = "Allgemein"
            Return item
        End Function

        ''' <summary>
        ''' Selected marks this page's own tab in the menu. Its Value differs from its Text.
        ''' </summary>
        Private Function __BuildControl__control10() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPIN/Proxy.aspx"
            item.Selected = True
            item.Text = "Proxy und Filter"
            item.Value = "Zeitplanung"
            Return item
        End Function

        ''' <summary>
        ''' Adds the tabs in display order: the general page first, then this page.
        ''' </summary>
        Private Sub __BuildControl__control8(ByVal __ctrl As MenuItemCollection)
            Dim generalItem As MenuItem = __BuildControl__control9()
            __ctrl.Add(generalItem)
            Dim proxyItem As MenuItem = __BuildControl__control10()
            __ctrl.Add(proxyItem)
        End Sub

        Private Sub __BuildControl__control11(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        ''' <summary>
        ''' Builds the horizontal tab menu with pop-out images off, applies each style helper to its
        ''' target property, then adds the items, with the static hover style set last.
        ''' </summary>
        Private Function __BuildControlMainMenu() As Menu
            Dim ctrl As New Menu()
            MainMenu = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainMenu"
            ctrl.DynamicEnableDefaultPopOutImage = False
            ' Allows up to two dynamic pop-out levels below the static items.
            ctrl.MaximumDynamicDisplayLevels = 2
            ctrl.Orientation = Orientation.Horizontal
            ctrl.StaticEnableDefaultPopOutImage = False
            ' Set through IAttributeAccessor so it renders as a raw HTML style attribute, placing
            ' the menu absolutely at left 216px and top 40px.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            __BuildControl__control2(ctrl.StaticMenuStyle)
            __BuildControl__control3(ctrl.StaticMenuItemStyle)
            __BuildControl__control4(ctrl.DynamicHoverStyle)
            __BuildControl__control5(ctrl.DynamicMenuStyle)
            __BuildControl__control6(ctrl.StaticSelectedStyle)
            __BuildControl__control7(ctrl.DynamicMenuItemStyle)
            __BuildControl__control8(ctrl.Items)
            __BuildControl__control11(ctrl.StaticHoverStyle)
            Return ctrl
        End Function

        ''' <summary>
        ''' This link points back to this page, in lowercase. It alone uses the colour 57,110,170,
        ''' while the other five links are white.
        ''' </summary>
        Private Function __BuildControlLinkButton1() As LinkButton
            Dim ctrl As New LinkButton()
            LinkButton1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton1"
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.FromArgb(57, 110, 170)
            ' PostBackUrl makes a click a cross-page post to the target page rather than a
            ' postback handled here.
            ctrl.PostBackUrl = "~/SMTPIN/proxy.aspx"
            ' The visible text is added as a literal child control rather than through the Text
            ' property.
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Proxyeigenschaften"))
            Return ctrl
        End Function

        Private Function __BuildControlLinkButton2() As LinkButton
            Dim ctrl As New LinkButton()
            LinkButton2 = ctrl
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
            LinkButton3 = ctrl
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

        Private Function __BuildControlLinkButton4() As LinkButton
            Dim ctrl As New LinkButton()
            LinkButton4 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton4"
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.White
            ctrl.PostBackUrl = "~/SMTPIN/Blacklist.aspx"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Blacklist"))
            Return ctrl
        End Function

        Private Function __BuildControlLinkButton5() As LinkButton
            Dim ctrl As New LinkButton()
            LinkButton5 = ctrl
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
            LinkButton6 = ctrl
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
        ''' Fills ContentPlaceHolder2 with the menu and then an absolutely positioned table. The
        ''' table's first cell holds six links separated by &amp;nbsp;, except between the members
        ''' and relay links, which get only a line break.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim mainMenuControl As Menu
            Dim proxyLink, filterLink, whitelistLink, blacklistLink, membersLink, relayLink As LinkButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            mainMenuControl = __BuildControlMainMenu()
            parser.AddParsedSubObject(mainMenuControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <table style=""z-index: 102;left: 248px;  width: 576px; position: absolute; top: 64px; border-collapse: collapse; height: 1px;"">" & vbCrLf & "        <tr>" & vbCrLf & "            <td colspan=""8"" rowspan=""3"" style=""width: 574px; height: 15px"">" & vbCrLf & "                "))
            proxyLink = __BuildControlLinkButton1()
            parser.AddParsedSubObject(proxyLink)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            filterLink = __BuildControlLinkButton2()
            parser.AddParsedSubObject(filterLink)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            whitelistLink = __BuildControlLinkButton3()
            parser.AddParsedSubObject(whitelistLink)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            blacklistLink = __BuildControlLinkButton4()
            parser.AddParsedSubObject(blacklistLink)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            membersLink = __BuildControlLinkButton5()
            parser.AddParsedSubObject(membersLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            relayLink = __BuildControlLinkButton6()
            parser.AddParsedSubObject(relayLink)
            ' Closes the cell and adds two empty rows, which matches the rowspan of 3 on the cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                    " & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "    </table>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Sets the master page and title before registering content templates. The two placeholder
        ''' names must match ContentPlaceHolder IDs in the master, which instantiates these
        ''' templates later.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As smtpin_proxy_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Proxy"
            ' Runs before any content templates are registered.
            InitializeCulture()
            AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            ' Only whitespace is added directly to the page; all visible content comes from the
            ' two templates.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' The string resource pointer is set before the tree is built, so every resource-based
        ''' literal has its source in place. Dependencies are added on every instance from the
        ''' shared list.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so later reads of form, query string and cookie values
            ' are checked for markup-like input.
            Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns the same fixed value for every instance of this page type.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 788528487
        End Function

        ''' <summary>
        ''' Hands the request straight to the base page pipeline, which calls FrameworkInitialize
        ''' and runs the page life cycle.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
