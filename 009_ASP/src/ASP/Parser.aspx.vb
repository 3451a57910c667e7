' Builds a settings page where the user picks which email header fields are evaluated and enters
' POP3, SMTP and connection timeouts, then places that page inside a master page. The first
' construction caches a shared string resource and a list of file dependencies for every later
' instance. FrameworkInitialize points the page at that resource, builds the control tree and
' registers the dependencies. The tree fills two content placeholders. The first gets a form of
' labels, a checkbox list, three text boxes, a save button and an error label, joined by literal
' HTML. The second gets a horizontal navigation menu. Each builder also stores its control in a
' page field so the class's other code can read and set it.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Partial Public Class einstellungen_parser_aspx
    Inherits Parser
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' Shared by all instances of this page type. While it is False, the next constructor loads the
    ''' resource and dependency list; after that it stays True and later instances reuse the cached
    ''' values.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's string resource. Resource-based literals can read slices of it only after
    ''' FrameworkInitialize has set the pointer to it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Holds the wrapped dependency list that is built once in the constructor and reused on every
    ''' request.
    ''' </summary>
    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Einstellungen/Parser.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' Dim dependencies(3) gives four slots, indexes 0 to 3: the page, the master page and
            ' both code files. An edit to any of them makes the framework treat this built page as
            ' out of date.
            Dim dependencies(3) As String
            dependencies(0) = "~/Einstellungen/Parser.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/Einstellungen/Parser.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds, so 30000000 is about 347 days. It is set on every
        ' instance, not only the first, because it applies to the current request.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means handlers such as Page_Load are not wired up by name. Any page event
    ''' handler must be attached explicitly, for example with Handles.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Every control builder below follows one pattern: create the control, store it in the page
    ''' field, set TemplateControl, apply the theme skin, then set ID and properties. Setting
    ''' properties after ApplyStyleSheetSkin lets these explicit values override the skin's.
    ''' </summary>
    Private Function __BuildControlLabel1() As Label
        Dim ctrl As New Label()
        Me.Label1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "Wählen Sie hier welche Felder des Email Headers ausgewertet werden sollen und setzen Sie die Timeouts für die Verbindung"
        Return ctrl
    End Function

    ''' <summary>
    ''' Each item sets only Text. ListItem returns Text as Value when none is set, so the Value of a
    ''' checked item is the header name itself, e.g. "CC".
    ''' </summary>
    Private Function __BuildControl__control3() As ListItem
        Dim item As New ListItem()
        item.Text = "To"
        Return item
    End Function

    Private Function __BuildControl__control4() As ListItem
        Dim item As New ListItem()
        item.Text = "CC"
        Return item
    End Function

    Private Function __BuildControl__control5() As ListItem
        Dim item As New ListItem()
        item.Text = "Bcc"
        Return item
    End Function

    Private Function __BuildControl__control6() As ListItem
        Dim item As New ListItem()
        item.Text = "X-Rcpt-To"
        Return item
    End Function

    Private Function __BuildControl__control7() As ListItem
        Dim item As New ListItem()
        item.Text = "X-Envelope-To"
        Return item
    End Function

    Private Function __BuildControl__control8() As ListItem
        Dim item As New ListItem()
        item.Text = "X-Recipient"
        Return item
    End Function

    Private Function __BuildControl__control9() As ListItem
        Dim item As New ListItem()
        item.Text = "X-To"
        Return item
    End Function

    Private Function __BuildControl__control10() As ListItem
        Dim item As New ListItem()
        item.Text = "Delivered-To"
        Return item
    End Function

    Private Function __BuildControl__control11() As ListItem
        Dim item As New ListItem()
        item.Text = "Envelope-To"
        Return item
    End Function

    Private Function __BuildControl__control12() As ListItem
        Dim item As New ListItem()
        item.Text = "X-Original-To"
        Return item
    End Function

    Private Function __BuildControl__control13() As ListItem
        Dim item As New ListItem()
        item.Text = "Received"
        Return item
    End Function

    Private Function __BuildControl__control14() As ListItem
        Dim item As New ListItem()
        item.Text = "X-LYRIS"
        Return item
    End Function

    ''' <summary>
    ''' Adds the twelve header-name items in a fixed order, so indexes 0 to 11 run from To through
    ''' X-LYRIS. Any code that reads items by index depends on this order.
    ''' </summary>
    Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(Me.__BuildControl__control3())
        __ctrl.Add(Me.__BuildControl__control4())
        __ctrl.Add(Me.__BuildControl__control5())
        __ctrl.Add(Me.__BuildControl__control6())
        __ctrl.Add(Me.__BuildControl__control7())
        __ctrl.Add(Me.__BuildControl__control8())
        __ctrl.Add(Me.__BuildControl__control9())
        __ctrl.Add(Me.__BuildControl__control10())
        __ctrl.Add(Me.__BuildControl__control11())
        __ctrl.Add(Me.__BuildControl__control12())
        __ctrl.Add(Me.__BuildControl__control13())
        __ctrl.Add(Me.__BuildControl__control14())
    End Sub

    Private Function __BuildControlCBLFilter1() As CheckBoxList
        Dim ctrl As New CheckBoxList()
        Me.CBLFilter1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CBLFilter1"
        ctrl.Width = New Unit(631.0R, UnitType.Pixel)
        ' With 12 items and 3 columns the list renders in 4 rows. In the default vertical
        ' direction, the first column holds To, CC, Bcc and X-Rcpt-To.
        ctrl.RepeatColumns = 3
        ' Items are ListItems, not controls, so they go into the Items collection rather than
        ' being added as child objects.
        Me.__BuildControl__control2(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControlLabel2() As Label
        Dim ctrl As New Label()
        Me.Label2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        ctrl.Text = "Timeouts:"
        Return ctrl
    End Function

    Private Function __BuildControlLabel3() As Label
        Dim ctrl As New Label()
        Me.Label3 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label3"
        ctrl.Text = "POP3 Timeout:"
        ctrl.Width = New Unit(80.0R, UnitType.Pixel)
        Return ctrl
    End Function

    ''' <summary>
    ''' The three timeout boxes get no default text and no validator here. Any numeric use of their
    ''' values needs a conversion from the Text string.
    ''' </summary>
    Private Function __BuildControltxtpop3Timeout() As TextBox
        Dim ctrl As New TextBox()
        Me.txtpop3Timeout = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtpop3Timeout"
        Return ctrl
    End Function

    Private Function __BuildControlLabel6() As Label
        Dim ctrl As New Label()
        Me.Label6 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label6"
        ctrl.Text = "Zeit bis Server antwortet"
        Return ctrl
    End Function

    Private Function __BuildControlLabel4() As Label
        Dim ctrl As New Label()
        Me.Label4 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label4"
        ctrl.Text = "SMTP Timeout:"
        ctrl.Width = New Unit(80.0R, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControltxtSMTPTimeout() As TextBox
        Dim ctrl As New TextBox()
        Me.txtSMTPTimeout = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtSMTPTimeout"
        Return ctrl
    End Function

    Private Function __BuildControlLabel7() As Label
        Dim ctrl As New Label()
        Me.Label7 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label7"
        ctrl.Text = "Zeit bis Server antwortet"
        Return ctrl
    End Function

    Private Function __BuildControlLabel5() As Label
        Dim ctrl As New Label()
        Me.Label5 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label5"
        ctrl.Text = "POP3 Connection Timeout:"
        ctrl.Width = New Unit(152.0R, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControltxtConnTimeout() As TextBox
        Dim ctrl As New TextBox()
        Me.txtConnTimeout = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtConnTimeout"
        Return ctrl
    End Function

    Private Function __BuildControlLabel8() As Label
        Dim ctrl As New Label()
        Me.Label8 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label8"
        ctrl.Text = "Wartezeit nach Internet-Verbindungsanfrage"
        Return ctrl
    End Function

    ''' <summary>
    ''' No click handler is attached here. Because SupportAutoEvents is False, a handler for btnsave
    ''' must bind to it explicitly.
    ''' </summary>
    Private Function __BuildControlbtnsave() As Button
        Dim ctrl As New Button()
        Me.btnsave = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnsave"
        ctrl.Text = "übernehmen"
        Return ctrl
    End Function

    ''' <summary>
    ''' Only the dark red colour is fixed here and no Text is set, so the label shows nothing until
    ''' other code assigns a message.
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
    ''' Builds the content for ContentPlaceHolder1. Children render in the order they are added, so
    ''' the literal fragments and controls must stay interleaved as they are. Each fragment closes
    ''' or opens the table cells around the next control.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim accessor As IParserAccessor = __ctrl
        ' Takes this literal from the shared string resource by offset and length instead of an
        ' inline string. True marks the text as ASCII only. Both numbers must match the resource
        ' loaded in the constructor.
        accessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1279, 591, True))
        accessor.AddParsedSubObject(Me.__BuildControlLabel1())
        ' Ends the cell holding Label1, emits an empty row, and opens a cell spanning four columns
        ' for the checkbox list.
        accessor.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""4"" style=""text-align: left"">" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControlCBLFilter1())
        accessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1870, 284, True))
        accessor.AddParsedSubObject(Me.__BuildControlLabel2())
        accessor.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""width: 3px"">" & vbCrLf & "                    "))
        ' Each timeout row has the same shape: a caption label, a line break and a text box in a
        ' narrow first cell, then a hint label in a cell spanning three columns.
        accessor.AddParsedSubObject(Me.__BuildControlLabel3())
        accessor.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControltxtpop3Timeout())
        accessor.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td colspan=""3"">" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControlLabel6())
        accessor.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""width: 3px"">" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControlLabel4())
        accessor.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControltxtSMTPTimeout())
        accessor.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td colspan=""3"">" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControlLabel7())
        accessor.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""width: 3px"">" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControlLabel5())
        accessor.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControltxtConnTimeout())
        ' The connection-timeout hint is pushed down by two line breaks, unlike the POP3 and SMTP
        ' hints.
        accessor.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td colspan=""3"">" & vbCrLf & "                    <br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
        accessor.AddParsedSubObject(Me.__BuildControlLabel8())
        accessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2154, 334, True))
        accessor.AddParsedSubObject(Me.__BuildControlbtnsave())
        accessor.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2488, 278, True))
        accessor.AddParsedSubObject(Me.__BuildControllblError())
        ' Closes the table, fieldset and div opened earlier in this content, ending the form
        ' block.
        accessor.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' The style setters below only assign CSS class names. The look comes from a stylesheet whose
    ''' class names must match these.
    ''' </summary>
    Private Sub __BuildControl__control15(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menu"
    End Sub

    Private Sub __BuildControl__control16(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuItem"
    End Sub

    Private Sub __BuildControl__control17(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuPopupItem"
    End Sub

    Private Sub __BuildControl__control18(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menuPopup"
    End Sub

    Private Sub __BuildControl__control19(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuSelectedItem"
    End Sub

    ''' <summary>
    ''' Besides setting the class, this explicitly turns strikethrough off for dynamic menu items.
    ''' </summary>
    Private Sub __BuildControl__control20(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuPopupItem"
        __ctrl.Font.Strikeout = False
    End Sub

    ''' <summary>
    ''' Marks this page's own entry as selected, so the menu applies StaticSelectedStyle (class
    ''' menuSelectedItem) to it.
    ''' </summary>
    Private Function __BuildControl__control22() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/Einstellungen/Parser.aspx"
        item.Selected = True
        item.Text = "Parser"
        item.Value = "Parser"
        Return item
    End Function

    Private Function __BuildControl__control23() As MenuItem
        Dim item As New MenuItem()
        item.Text = "Log&Archivierung"
        item.Value = "Log&Archivierung"
        item.NavigateUrl = "~/Einstellungen/logging.aspx"
        Return item
    End Function

    Private Function __BuildControl__control24() As MenuItem
        Dim item As New MenuItem()
        item.Text = "Netzwerk"
        item.Value = "Netzwerk"
        item.NavigateUrl = "~/Einstellungen/network.aspx"
        Return item
    End Function

    ''' <summary>
    ''' Text and Value differ by a space here, so code matching this item on Value must use "Email
    ''' Archivierung".
    ''' </summary>
    Private Function __BuildControl__control25() As MenuItem
        Dim item As New MenuItem()
        item.Text = "EmailArchivierung"
        item.Value = "Email Archivierung"
        item.NavigateUrl = "~/Einstellungen/MailArchiving.aspx"
        Return item
    End Function

    Private Sub __BuildControl__control21(ByVal __ctrl As MenuItemCollection)
        __ctrl.Add(Me.__BuildControl__control22())
        __ctrl.Add(Me.__BuildControl__control23())
        __ctrl.Add(Me.__BuildControl__control24())
        __ctrl.Add(Me.__BuildControl__control25())
    End Sub

    Private Sub __BuildControl__control26(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuItemHover"
    End Sub

    ''' <summary>
    ''' Builds the horizontal menu of four settings pages. Each small style builder is applied to
    ''' the matching style object of the menu before the items are added.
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
        ' Sets the inline style through IAttributeAccessor. This places the menu absolutely at
        ' 216px from the left and 40px from the top, with z-index 100 so it stacks above lower
        ' layers.
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
        Me.__BuildControl__control15(ctrl.StaticMenuStyle)
        Me.__BuildControl__control16(ctrl.StaticMenuItemStyle)
        Me.__BuildControl__control17(ctrl.DynamicHoverStyle)
        Me.__BuildControl__control18(ctrl.DynamicMenuStyle)
        Me.__BuildControl__control19(ctrl.StaticSelectedStyle)
        Me.__BuildControl__control20(ctrl.DynamicMenuItemStyle)
        Me.__BuildControl__control21(ctrl.Items)
        Me.__BuildControl__control26(ctrl.StaticHoverStyle)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the content for ContentPlaceHolder2. It holds only the menu, framed by whitespace
    ''' literals.
    ''' </summary>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim accessor As IParserAccessor = __ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        accessor.AddParsedSubObject(Me.__BuildControlMainMenu())
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the master page and title before registering the two content templates. The keys
    ''' ContentPlaceHolder1 and ContentPlaceHolder2 must match placeholder IDs in that master page.
    ''' The templates are only registered here; their builders run when the master page instantiates
    ''' them.
    ''' </summary>
    Private Sub __BuildControlTree(ByVal __ctrl As einstellungen_parser_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Parsereinstellungen"
        ' Called before the templates are registered, so culture settings are in place before any
        ' content is built.
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim accessor As IParserAccessor = __ctrl
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf))
        accessor.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' The order here matters. The string-resource pointer must be set before the tree is built,
    ''' because the resource-based literals read from it when their content template runs.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Ties this instance to the files collected in the constructor, reusing the cached list
        ' instead of wrapping it again.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation. Markup-like input in form, query string or cookie values
        ' raises an HttpRequestValidationException when it is first read.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a constant for this page type. The framework relies on it, for example when checking
    ''' view state, so it must stay the same between requests.
    ''' </summary>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -107288258
    End Function

    ''' <summary>
    ''' Passes the request straight to the base page pipeline, which calls FrameworkInitialize and
    ''' runs the page life cycle.
    ''' </summary>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
