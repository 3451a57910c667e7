' Builds the control tree of the log and archiving settings page at ~/Einstellungen/logging.aspx,
' which is shown inside ~/MasterPage.master. The constructor fills shared state once: the string
' resource and the file dependency list, guarded by __initialized. FrameworkInitialize then points
' the page at that resource, builds the tree and registers the dependencies. __BuildControlTree
' only registers two content templates. When the master page instantiates them,
' __BuildControlContent1 lays out the settings form and __BuildControlContent2 adds the navigation
' menu. Each __BuildControl function creates one control, stores it in the matching inherited
' field and returns it, so the caller can add it to its parent in document order.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Inherits the page class logging, so code there reaches the controls built here through
    ''' inherited fields such as Label1 and txtSize. IHttpHandler is served by the ProcessRequest
    ''' override at the end of the class.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class einstellungen_logging_aspx
        Inherits Global.logging
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by every instance of this page. It is False until the first constructor run fills
        ''' the two fields below; later instances reuse those values instead of reading them again.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds what ReadStringResource returned. FrameworkInitialize passes it to
        ''' SetStringResourcePointer, and the resource-based literal controls in
        ''' __BuildControlContent1 then take their markup from it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the four dependency paths. AddWrappedFileDependencies registers it on
        ''' every instance, so the runtime can notice when any of these files changes.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' The virtual path is assigned before anything else, so code that resolves "~" paths
        ''' relative to this page sees the right location.
        ''' </summary>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Einstellungen/logging.aspx"
            ' Only the first constructed instance takes this branch, because it sets __initialized
            ' at its end. Every later request skips straight to the timeout line.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(3) allocates four slots, indexes 0 through 3, one for each path
                ' listed below.
                Dim dependencies As String() = New String(3) {}
                dependencies(0) = "~/Einstellungen/logging.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/Einstellungen/logging.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' This sits outside the guard, so it runs for every instance and applies to the
            ' current request. ScriptTimeout is measured in seconds.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not wired up by name. Event code in
        ''' the base class has to be attached explicitly, for example with Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Each control builder follows the same order. It stores the control in its field first,
        ''' then sets TemplateControl, then applies the stylesheet skin, and only then sets ID and
        ''' local values. Because the skin goes first, values set afterwards override what the skin
        ''' set.
        ''' </summary>
        Private Function __BuildControlLabel1() As Label
            Dim __ctrl As Label = New Label()
            Me.Label1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label1"
            __ctrl.Text = "Hier können Sie Ihre Einstellungen für Log & Archivierung bearbeiten"
            Return __ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim __ctrl As Label = New Label()
            Me.Label2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label2"
            __ctrl.Text = "Logging:"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The checkbox turns log shortening on. The size itself is typed into txtSize, and the
        ''' literal markup right after that box reads "KByte".
        ''' </summary>
        Private Function __BuildControlcbLogKürzen() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.cbLogKürzen = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cbLogKürzen"
            __ctrl.Text = "Logs verkürzen ab Größe"
            Return __ctrl
        End Function

        ''' <summary>
        ''' It has no Text of its own and no validator. Whatever the user types reaches the server
        ''' as a plain string.
        ''' </summary>
        Private Function __BuildControltxtSize() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            Me.txtSize = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtSize"
            __ctrl.Width = New Unit(112.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        ''' <summary>
        ''' A fixed 256-pixel width is set on the checkbox, which makes its long caption wrap inside
        ''' that width.
        ''' </summary>
        Private Function __BuildControlcbDetail() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.cbDetail = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cbDetail"
            __ctrl.Text = "Sender und Receiver Log detaillierter erstellen"
            __ctrl.Width = New Unit(256.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Caption for the ddlLog drop-down, which __BuildControlContent1 places directly below it
        ''' after a line break.
        ''' </summary>
        Private Function __BuildControlLabel3() As Label
            Dim __ctrl As Label = New Label()
            Me.Label3 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label3"
            __ctrl.Text = "Logging Level:"
            Return __ctrl
        End Function

        ''' <summary>
        ''' These three items set only Text. ListItem returns Text as its Value when no Value was
        ''' given, so ddlLog's selected value is "Standard", "Mittel" or "Detail".
        ''' </summary>
        Private Function __BuildControl__control3() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "Standard"
            Return __ctrl
        End Function

        Private Function __BuildControl__control4() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "Mittel"
            Return __ctrl
        End Function

        Private Function __BuildControl__control5() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "Detail"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the list in display order: Standard at index 0, Mittel at 1, Detail at 2.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            __ctrl.Add(Me.__BuildControl__control3())
            __ctrl.Add(Me.__BuildControl__control4())
            __ctrl.Add(Me.__BuildControl__control5())
        End Sub

        ''' <summary>
        ''' The list starts with no explicit selection, so on a first request index 0 (Standard) is
        ''' shown unless other code selects another item.
        ''' </summary>
        Private Function __BuildControlddlLog() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            Me.ddlLog = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ddlLog"
            Me.__BuildControl__control2(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Only ID and Text are set here. Any click behavior has to be attached to btnOpen from
        ''' elsewhere, because no handler is wired in this class.
        ''' </summary>
        Private Function __BuildControlbtnOpen() As Button
            Dim __ctrl As Button = New Button()
            Me.btnOpen = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnOpen"
            __ctrl.Text = "Logs öffnen"
            Return __ctrl
        End Function

        Private Function __BuildControlLabel4() As Label
            Dim __ctrl As Label = New Label()
            Me.Label4 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label4"
            __ctrl.Text = "Archivierung:"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Together with cbActivateArchiving and ddlTime, this belongs to the archiving block that
        ''' follows the Label4 caption.
        ''' </summary>
        Private Function __BuildControlcbLogToday() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.cbLogToday = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cbLogToday"
            __ctrl.Text = "Log von heute behalten"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The caption ends in "und" because the sentence continues through ddlTime and the literal
        ''' "ausführen" that follows it in the layout.
        ''' </summary>
        Private Function __BuildControlcbActivateArchiving() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.cbActivateArchiving = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cbActivateArchiving"
            __ctrl.Text = "Logarchivierung aktivieren und"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unlike the logging levels, these items have a Value that differs from Text.
        ''' SelectedValue therefore yields "1", "7" or "30", while the user sees the German interval
        ''' names.
        ''' </summary>
        Private Function __BuildControl__control7() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "1"
            __ctrl.Text = "täglich"
            Return __ctrl
        End Function

        Private Function __BuildControl__control8() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "7"
            __ctrl.Text = "wöchentlich"
            Return __ctrl
        End Function

        Private Function __BuildControl__control9() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "30"
            __ctrl.Text = "monatlich"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the intervals in display order, so index 0 is "1", index 1 is "7" and index 2 is
        ''' "30".
        ''' </summary>
        Private Sub __BuildControl__control6(ByVal __ctrl As ListItemCollection)
            __ctrl.Add(Me.__BuildControl__control7())
            __ctrl.Add(Me.__BuildControl__control8())
            __ctrl.Add(Me.__BuildControl__control9())
        End Sub

        Private Function __BuildControlddlTime() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            Me.ddlTime = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ddlTime"
            Me.__BuildControl__control6(__ctrl.Items)
            Return __ctrl
        End Function

        Private Function __BuildControlbtnArchiv() As Button
            Dim __ctrl As Button = New Button()
            Me.btnArchiv = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnArchiv"
            __ctrl.Text = "Logs archivieren"
            Return __ctrl
        End Function

        ''' <summary>
        ''' No Text is set, so the green label renders empty until other code writes a message into
        ''' it.
        ''' </summary>
        Private Function __BuildControllblInfo() As Label
            Dim __ctrl As Label = New Label()
            Me.lblInfo = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblInfo"
            __ctrl.ForeColor = System.Drawing.Color.Green
            Return __ctrl
        End Function

        Private Function __BuildControlLabel5() As Label
            Dim __ctrl As Label = New Label()
            Me.Label5 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label5"
            __ctrl.Text = "Archivierungsverzeichnis:"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The archive folder is entered as free text in a 344-pixel box. Nothing here checks the
        ''' path.
        ''' </summary>
        Private Function __BuildControltxtFolder() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            Me.txtFolder = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtFolder"
            __ctrl.Width = New Unit(344.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        ''' <summary>
        ''' The caption ties this option to the archiving step: logs are deleted after archiving.
        ''' </summary>
        Private Function __BuildControlcbDelete() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.cbDelete = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cbDelete"
            __ctrl.Text = "Logs nach der Archivierung löschen"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Button for applying the settings on the page. As with the other buttons, no handler is
        ''' attached here.
        ''' </summary>
        Private Function __BuildControlbtnSave() As Button
            Dim __ctrl As Button = New Button()
            Me.btnSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnSave"
            __ctrl.Text = "übernehmen"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Dark red counterpart of lblInfo. It also starts empty and is placed after the table,
        ''' outside the form rows.
        ''' </summary>
        Private Function __BuildControllblError() As Label
            Dim __ctrl As Label = New Label()
            Me.lblError = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblError"
            __ctrl.ForeColor = System.Drawing.Color.DarkRed
            Return __ctrl
        End Function

        ''' <summary>
        ''' Render order equals the order of AddParsedSubObject calls. Moving a call moves the
        ''' control within the table markup that the surrounding literals open and close. Three
        ''' slices of static markup come from the string resource, and short fragments are written
        ''' inline.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Takes resource characters 0 to 640 as one literal; the final True argument marks the
            ' text as literal markup.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 641, True))
            parser.AddParsedSubObject(Me.__BuildControlLabel1())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""text-align: left"">" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlLabel2())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""text-align: left"">" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlcbLogKürzen())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControltxtSize())
            parser.AddParsedSubObject(New LiteralControl("KByte" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlcbDetail())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlLabel3())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlddlLog())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlbtnOpen())
            ' Starts at 641, right where the first slice ended, and covers 308 characters, ending
            ' before offset 949.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(641, 308, True))
            parser.AddParsedSubObject(Me.__BuildControlLabel4())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"">" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlcbLogToday())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlcbActivateArchiving())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlddlTime())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    ausführen<br />" & vbCrLf & "                    &nbsp;<br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlbtnArchiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControllblInfo())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlLabel5())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControltxtFolder())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(Me.__BuildControlcbDelete())
            ' Continues at 949 (641 + 308) for 330 more characters. The three slices are
            ' contiguous and cover offsets 0 to 1278 of the resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(949, 330, True))
            parser.AddParsedSubObject(Me.__BuildControlbtnSave())
            ' Closes the last table cell, row and table. This is why lblError, added next, sits
            ' below the form.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControllblError())
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' These setters only assign CSS class names. The look comes from stylesheet rules with
        ''' those names, which this class does not define.
        ''' </summary>
        Private Sub __BuildControl__control10(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control11(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control12(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control13(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control14(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        Private Sub __BuildControl__control15(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            ' Strikeout is set to False explicitly on dynamic items, together with their CSS
            ' class.
            __ctrl.Font.Strikeout = False
        End Sub

        ''' <summary>
        ''' Each item navigates straight to its URL, so choosing one loads another settings page
        ''' rather than posting back to this one.
        ''' </summary>
        Private Function __BuildControl__control17() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/Einstellungen/Parser.aspx"
            __ctrl.Text = "Parser"
            __ctrl.Value = "Parser"
            Return __ctrl
        End Function

        Private Function __BuildControl__control18() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/Einstellungen/logging.aspx"
            ' Marking this page's own entry as selected lets StaticSelectedStyle
            ' ("menuSelectedItem") highlight it.
            __ctrl.Selected = True
            __ctrl.Text = "Log&Archivierung"
            __ctrl.Value = "Log&Archivierung"
            Return __ctrl
        End Function

        Private Function __BuildControl__control19() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/Einstellungen/network.aspx"
            __ctrl.Text = "Netzwerk"
            __ctrl.Value = "Netzwerk"
            Return __ctrl
        End Function

        Private Function __BuildControl__control20() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/Einstellungen/MailArchiving.aspx"
            __ctrl.Text = "EmailArchivierung"
            ' Value contains a space and Text does not. Code that compares against Value must use
            ' "Email Archivierung".
            __ctrl.Value = "Email Archivierung"
            Return __ctrl
        End Function

        Private Sub __BuildControl__control16(ByVal __ctrl As MenuItemCollection)
            __ctrl.Add(Me.__BuildControl__control17())
            __ctrl.Add(Me.__BuildControl__control18())
            __ctrl.Add(Me.__BuildControl__control19())
            __ctrl.Add(Me.__BuildControl__control20())
        End Sub

        Private Sub __BuildControl__control21(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        ''' <summary>
        ''' The menu shows its items horizontally. Up to two levels can pop out dynamically, and the
        ''' default arrow images are off for both static and dynamic items.
        ''' </summary>
        Private Function __BuildControlMainMenu() As Menu
            Dim __ctrl As Menu = New Menu()
            Me.MainMenu = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "MainMenu"
            __ctrl.DynamicEnableDefaultPopOutImage = False
            __ctrl.MaximumDynamicDisplayLevels = 2
            __ctrl.Orientation = Orientation.Horizontal
            __ctrl.StaticEnableDefaultPopOutImage = False
            ' The raw Style attribute is set through IAttributeAccessor, so this absolute position
            ' is written out as given, next to the CssClass-based styles below.
            DirectCast(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            Me.__BuildControl__control10(__ctrl.StaticMenuStyle)
            Me.__BuildControl__control11(__ctrl.StaticMenuItemStyle)
            Me.__BuildControl__control12(__ctrl.DynamicHoverStyle)
            Me.__BuildControl__control13(__ctrl.DynamicMenuStyle)
            Me.__BuildControl__control14(__ctrl.StaticSelectedStyle)
            Me.__BuildControl__control15(__ctrl.DynamicMenuItemStyle)
            ' The four items are added in order: Parser, Log&Archivierung, Netzwerk,
            ' EmailArchivierung.
            Me.__BuildControl__control16(__ctrl.Items)
            Me.__BuildControl__control21(__ctrl.StaticHoverStyle)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Filled only when the master page instantiates the ContentPlaceHolder2 template. The menu
        ''' is wrapped in whitespace literals.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(Me.__BuildControlMainMenu())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' MasterPageFile has to be set here, during FrameworkInitialize, because the page
        ''' framework accepts it only up to PreInit. The two placeholder names must match
        ''' ContentPlaceHolder IDs in the master page, or the content cannot be placed.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As einstellungen_logging_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Log & Archivierung"
            ' Culture is set up before any content template is registered or instantiated.
            Me.InitializeCulture()
            ' The builder methods are wrapped as delegates and not called here. They run later,
            ' when the master page instantiates each template.
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' The order matters. The resource pointer is set before the tree is built, so
        ''' resource-based literals can read from it. Dependencies and input validation then apply
        ''' to the finished page.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for form values, query string and cookies. These are
            ' checked when the values are first read, not here.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed value. The page framework uses this type hash in its view state
        ''' handling, so it must stay the same across requests.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1500093728
        End Function

        ''' <summary>
        ''' Simply forwards to the base implementation, which runs the whole page lifecycle for the
        ''' request.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
