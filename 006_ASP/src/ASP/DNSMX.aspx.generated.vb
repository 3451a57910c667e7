' Builds the control tree for the DNS MX filter settings page, which the SpamFilter_DNSMX
' code-behind then fills. FrameworkInitialize drives the build. It points the page at the shared
' string resource, then __BuildControlTree sets the master page and registers two content
' templates: one for the settings form and one for the navigation menu. Each __BuildControl
' function creates a control, stores it in the matching inherited field and sets its properties.
' The content builders then add those controls between literal markup, in render order. The string
' resource and the file dependency list are loaded once per type into shared fields and reused by
' every later instance.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class spamfilter_dnsmx_aspx
        Inherits Global.SpamFilter_DNSMX

        ''' <summary>
        ''' Set by the first constructor run. It guards the one-time loading of the two shared
        ''' fields below, which later instances of the page reuse.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the four files the page depends on: the page, the master page and their
        ''' code files. FrameworkInitialize adds it to each instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        Public Sub New()
            ' Set on every construction, outside the shared block, because each instance needs its
            ' own virtual path.
            Me.AppRelativeVirtualPath = "~/SpamFilter/DNSMX.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 3 gives four slots, matching the four paths assigned below.
                Dim dependencies(3) As String
                dependencies(0) = "~/SpamFilter/DNSMX.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SpamFilter/DNSMX.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Runs on every construction, not only the first, so each request gets this script
            ' timeout.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' With auto events off, ASP.NET does not bind handlers by method name. The code-behind's
        ''' Page_Load still runs because it declares Handles Me.Load.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Assigns the new checkbox to the inherited cbMXRequest field before configuring it, so
        ''' the code-behind's Checked assignment acts on the instance placed in the tree.
        ''' ApplyStyleSheetSkin runs before ID and Text are set, so the values set here win over a
        ''' stylesheet theme skin. The builders below follow the same order.
        ''' </summary>
        Private Function __BuildControlcbMXRequest() As CheckBox
            Dim ctrl As New CheckBox()
            Me.cbMXRequest = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbMXRequest"
            ctrl.Text = "Check Sender Email"
            Return ctrl
        End Function

        Private Function __BuildControlLabel1() As Label
            Dim ctrl As New Label()
            Me.Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "MX Request Timeout:"
            Return ctrl
        End Function

        ''' <summary>
        ''' Textbox for the MX request timeout. The code-behind writes RequestTimeout into it as
        ''' text, and nothing here restricts it to numbers.
        ''' </summary>
        Private Function __BuildControltxtRequest() As TextBox
            Dim ctrl As New TextBox()
            Me.txtRequest = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtRequest"
            ctrl.Width = New Unit(56.0R, UnitType.Pixel)
            Return ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim ctrl As New Label()
            Me.Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "Spam Wahrscheinlichkeit:"
            Return ctrl
        End Function

        ''' <summary>
        ''' Textbox for the spam probability, which Page_Load fills from the Aggressivity setting.
        ''' </summary>
        Private Function __BuildControltxtPropability() As TextBox
            Dim ctrl As New TextBox()
            Me.txtPropability = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPropability"
            ctrl.Width = New Unit(56.0R, UnitType.Pixel)
            Return ctrl
        End Function

        Private Function __BuildControlButton1() As Button
            Dim ctrl As New Button()
            Me.Button1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Button1"
            ctrl.Text = "übernehmen"
            ctrl.Width = New Unit(88.0R, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Has no text here. It stays empty unless a handler catches an exception and copies its
        ''' message in.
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
        ''' Fills ContentPlaceHolder1 with the settings form. The order of the AddParsedSubObject
        ''' calls is the render order, so each control sits between the fixed markup chunks exactly
        ''' where it is added.
        ''' </summary>
        Private Sub __BuildControlContent3(ByVal __ctrl As Control)
            Dim mxRequestBox As CheckBox
            Dim timeoutLabel As Label
            Dim requestBox As TextBox
            Dim probabilityLabel As Label
            Dim probabilityBox As TextBox
            Dim applyButton As Button
            Dim errorLabel As Label
            Dim parser As IParserAccessor = __ctrl
            ' Static markup is read from the shared string resource by offset and length. The
            ' chunks are contiguous: 11429 + 673 = 12102 is the next offset, and 12499 + 481 =
            ' 12980. Changing one chunk's length therefore shifts every later offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11429, 673, True))
            mxRequestBox = __BuildControlcbMXRequest()
            parser.AddParsedSubObject(mxRequestBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12102, 397, True))
            timeoutLabel = __BuildControlLabel1()
            parser.AddParsedSubObject(timeoutLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            requestBox = __BuildControltxtRequest()
            parser.AddParsedSubObject(requestBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12499, 481, True))
            probabilityLabel = __BuildControlLabel2()
            parser.AddParsedSubObject(probabilityLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp;" & vbCrLf & "                            "))
            probabilityBox = __BuildControltxtPropability()
            parser.AddParsedSubObject(probabilityBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12980, 438, True))
            applyButton = __BuildControlButton1()
            parser.AddParsedSubObject(applyButton)
            ' Closes the table cell, row and table opened in the resource markup, so it must stay
            ' after the button.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                "))
            errorLabel = __BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            ' Closes the div and the fieldset, so the error label renders below the table but
            ' inside the fieldset.
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "            </fieldset>" & vbCrLf & "            </div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Each of these small helpers sets one CSS class on the style object that the menu builder
        ''' passes in.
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

        ''' <summary>
        ''' Gives dynamic menu items the same CSS class that control4 gives the dynamic hover style,
        ''' and explicitly turns strikeout off.
        ''' </summary>
        Private Sub __BuildControl__control7(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        ''' <summary>
        ''' Each menu item uses identical Text and Value and navigates to an app-relative page under
        ''' ~/SpamFilter.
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
            ' Marked selected because it links to this page, so the menu renders it with
            ' StaticSelectedStyle, the menuSelectedItem class.
            item.Selected = True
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
        ''' The Add order sets the left-to-right order of the horizontal menu; the DNSMX item is
        ''' fifth of six.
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
        ''' Builds the main menu, stored in MainMenu, as a horizontal bar positioned absolutely
        ''' 216px from the left and 40px from the top. The style helpers write into the menu's own
        ''' style objects, and then the six items are added.
        ''' </summary>
        Private Function __BuildControlMainMenu() As Menu
            Dim ctrl As New Menu()
            Me.MainMenu = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainMenu"
            ctrl.DynamicEnableDefaultPopOutImage = False
            ' Allows pop-out submenus two levels deep. None of the items added here has children,
            ' so only the static level shows.
            ctrl.MaximumDynamicDisplayLevels = 2
            ctrl.Orientation = Orientation.Horizontal
            ctrl.StaticEnableDefaultPopOutImage = False
            ' Setting the attribute through IAttributeAccessor writes this raw inline CSS onto the
            ' rendered element.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            __BuildControl__control2(ctrl.StaticMenuStyle)
            __BuildControl__control3(ctrl.StaticMenuItemStyle)
            __BuildControl__control4(ctrl.DynamicHoverStyle)
            __BuildControl__control5(ctrl.DynamicMenuStyle)
            __BuildControl__control6(ctrl.StaticSelectedStyle)
            __BuildControl__control7(ctrl.DynamicMenuItemStyle)
            __BuildControl__control8(ctrl.Items)
            __BuildControl__control15(ctrl.StaticHoverStyle)
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills ContentPlaceHolder2 with the menu, surrounded by line breaks.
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
        ''' Sets the master page and title before any content is attached. Doing this during
        ''' FrameworkInitialize is early enough for ASP.NET to accept the master page.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_dnsmx_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "DNS MX Entry Filter"
            Me.InitializeCulture()
            ' These placeholder names must match the ContentPlaceHolder IDs in MasterPage.master.
            ' Each builder calls its content method when the master page instantiates the
            ' template.
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent3)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            ' Whitespace around the content tags, kept as literal controls on the page itself.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must run before __BuildControlTree, because the form builder's resource-based
            ' literals read from this resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form, query string and cookie values are checked for
            ' markup-like input when they are first read.
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            ' Fixed value returned for the page type; it does not depend on instance state.
            Return 591289977
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Passes straight through to the base page's request processing.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
