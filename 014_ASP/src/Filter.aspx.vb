' Builds the control tree of the SMTPOUT filter settings page on top of the SMTPOUT_Filter base
' class and the site master page. FrameworkInitialize drives the build. It points the page at the
' shared string resource and calls __BuildControlTree, which registers two content templates, then
' records file dependencies and turns on request validation. The content templates are delegates
' to __BuildControlContent1 and __BuildControlContent2, which call the small __BuildControl
' factories in render order. Factories named after a control ID also store that control in the
' inherited field of the same name. The shared fields are filled by the first constructed instance
' and reused by every later one.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page class for ~/SMTPOUT/Filter.aspx; the base class supplies the control fields and any
    ''' event handling, and this class only creates and arranges the controls.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class smtpout_filter_aspx
        Inherits Global.SMTPOUT_Filter
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by all instances, so it stays True for the life of the application once the first
        ''' constructor has filled the two fields below.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Opaque handle to the page's static markup; SetStringResourcePointer hands it to the page
        ''' so CreateResourceBasedLiteralControl can cut slices out of it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the four paths listed in the constructor; each instance adds it so that
        ''' a change to any of those files invalidates the compiled page.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Sets the app-relative path before anything else reads it, fills the shared fields once,
        ''' and sets the script timeout on every construction.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/SMTPOUT/Filter.aspx"
            ' Later instances skip this block and reuse the resource and dependency list read by
            ' the first one.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 3 gives four slots, indices 0 to 3, one for each file below.
                Dim dependencies(3) As String
                dependencies(0) = "~/SMTPOUT/Filter.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SMTPOUT/Filter.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds and is set again for each new instance, so
            ' every request to this page gets the same limit.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' With False, handlers such as Page_Load are not hooked up by their names, so page events
        ''' reach only handlers wired explicitly, for example with Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the label shown inside the grid's empty-data template.
        ''' </summary>
        Private Function __BuildControl__control3() As Label
            Dim label As New Label()
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label10"
            label.Text = "Label"
            Dim parser As IParserAccessor = label
            ' A Label without child controls takes a parsed literal as its Text, so this German
            ' message replaces the "Label" text set two lines above.
            parser.AddParsedSubObject(New LiteralControl("Die Filter konnten nicht geladen werden"))
            Return label
        End Function

        ''' <summary>
        ''' Body of the grid's EmptyDataTemplate; the grid instantiates it only when it is bound to
        ''' a source with no rows.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim label As Label = __BuildControl__control3()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Creates the per-row checkbox; every row gets its own instance with ID Check inside its
        ''' GridViewRow naming container, so the IDs don't collide.
        ''' </summary>
        Private Function __BuildControl__control7() As CheckBox
            Dim checkBox As New CheckBox()
            checkBox.TemplateControl = Me
            checkBox.ApplyStyleSheetSkin(Me)
            checkBox.ID = "Check"
            Return checkBox
        End Function

        ''' <summary>
        ''' Item template body for the checkbox column: whitespace, the checkbox, then whitespace.
        ''' </summary>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim checkBox As CheckBox = __BuildControl__control7()
            parser.AddParsedSubObject(checkBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        Private Function __BuildControl__control5() As TemplateField
            Dim field As New TemplateField()
            ' Passing Nothing as the extraction delegate means this template supplies no two-way
            ' bound values, so the checkbox state is not pushed back through automatic data source
            ' updates.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6), Nothing)
            Return field
        End Function

        ''' <summary>
        ''' Adds the single declared column; AutoGenerateColumns keeps its default of True, so the
        ''' bound data's own columns are rendered after this checkbox column.
        ''' </summary>
        Private Sub __BuildControl__control4(ByVal __ctrl As DataControlFieldCollection)
            Dim field As TemplateField = __BuildControl__control5()
            __ctrl.Add(field)
        End Sub

        ''' <summary>
        ''' Body rows use the row1 CSS class and centred cells.
        ''' </summary>
        Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "row1"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        ''' <summary>
        ''' Header row uses the grid-header CSS class and centred cells.
        ''' </summary>
        Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-header"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        ''' <summary>
        ''' Only the pager font is changed; the pager keeps its default layout otherwise.
        ''' </summary>
        Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
            __ctrl.Font.Size = FontUnit.Small
        End Sub

        ''' <summary>
        ''' Builds the GVPlugin grid and stores it in the inherited field before styling it, so code
        ''' in the base class sees the same instance that is added to the page.
        ''' </summary>
        Private Function __BuildControlGVPlugin() As GridView
            Dim gridView As New GridView()
            GVPlugin = gridView
            gridView.TemplateControl = Me
            gridView.ApplyStyleSheetSkin(Me)
            gridView.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            gridView.ID = "GVPlugin"
            ' When the grid is bound through DataSource rather than a data source control, sorting
            ' and paging work only if the Sorting and PageIndexChanging events are handled;
            ' otherwise clicking a header or pager link throws.
            gridView.AllowSorting = True
            gridView.BorderColor = System.Drawing.Color.White
            gridView.BorderStyle = WebControls.BorderStyle.None
            gridView.BorderWidth = New Unit(0.0, UnitType.Pixel)
            gridView.CellPadding = 2
            ' With paging on, 12 bound rows give three pages of 5, 5 and 2 rows; 5 rows or fewer
            ' give one page, and the pager row is then not shown.
            gridView.PageSize = 5
            gridView.Width = New Unit(100.0, UnitType.Percentage)
            gridView.AllowPaging = True
            ' Columns first, then the row, header and pager styles; each helper changes the grid's
            ' existing style object in place rather than replacing it.
            __BuildControl__control4(gridView.Columns)
            __BuildControl__control8(gridView.RowStyle)
            __BuildControl__control9(gridView.HeaderStyle)
            __BuildControl__control10(gridView.PagerStyle)
            Return gridView
        End Function

        ''' <summary>
        ''' Caption over the drop-down that chooses what happens when the filter finds spam.
        ''' </summary>
        Private Function __BuildControlLabel1() As Label
            Dim label As New Label()
            Label1 = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label1"
            label.Text = "Verhalten, wenn der Filter eine SPAM Mail findet:"
            Return label
        End Function

        ''' <summary>
        ''' The fixed width of 256 pixels keeps this caption aligned above ddlNoSPAM, which sits to
        ''' the right of ddlSPAM.
        ''' </summary>
        Private Function __BuildControlLabel2() As Label
            Dim label As New Label()
            Label2 = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label2"
            label.Text = "Verhalten, wenn der Filter keine SPAM Mail findet:"
            label.Width = New Unit(256.0, UnitType.Pixel)
            Return label
        End Function

        ''' <summary>
        ''' Only Text is set, so ListItem.Value falls back to the same string.
        ''' </summary>
        Private Function __BuildControl__control12() As ListItem
            Dim item As New ListItem()
            item.Text = "TESTWERT"
            Return item
        End Function

        ''' <summary>
        ''' ddlSPAM starts with exactly this one item, so any other choices must be added to
        ''' list.Items later.
        ''' </summary>
        Private Sub __BuildControl__control11(ByVal __ctrl As ListItemCollection)
            Dim item As ListItem = __BuildControl__control12()
            __ctrl.Add(item)
        End Sub

        ''' <summary>
        ''' Spam-action drop-down; SelectedIndex is 0 until the list is changed or refilled.
        ''' </summary>
        Private Function __BuildControlddlSPAM() As DropDownList
            Dim list As New DropDownList()
            ddlSPAM = list
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            list.ID = "ddlSPAM"
            __BuildControl__control11(list.Items)
            Return list
        End Function

        ''' <summary>
        ''' Same single-item setup as the spam list; Value again equals Text.
        ''' </summary>
        Private Function __BuildControl__control14() As ListItem
            Dim item As New ListItem()
            item.Text = "TESTWERT"
            Return item
        End Function

        Private Sub __BuildControl__control13(ByVal __ctrl As ListItemCollection)
            Dim item As ListItem = __BuildControl__control14()
            __ctrl.Add(item)
        End Sub

        ''' <summary>
        ''' Action drop-down for mail that is not spam; its items are built separately from ddlSPAM,
        ''' so changing one list leaves the other untouched.
        ''' </summary>
        Private Function __BuildControlddlNoSPAM() As DropDownList
            Dim list As New DropDownList()
            ddlNoSPAM = list
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            list.ID = "ddlNoSPAM"
            __BuildControl__control13(list.Items)
            Return list
        End Function

        ''' <summary>
        ''' Checkbox for delivering filtered mail with SPAM in the subject; its state is read on
        ''' postback, and no handler is attached here.
        ''' </summary>
        Private Function __BuildControlcbSendSpam() As CheckBox
            Dim checkBox As New CheckBox()
            cbSendSpam = checkBox
            checkBox.TemplateControl = Me
            checkBox.ApplyStyleSheetSkin(Me)
            checkBox.ID = "cbSendSpam"
            checkBox.Text = "Gefilterte Mails als SPAM im Betreff zustellen."
            Return checkBox
        End Function

        ''' <summary>
        ''' Caption for the threshold drop-down that follows it.
        ''' </summary>
        Private Function __BuildControlLabel3() As Label
            Dim label As New Label()
            Label3 = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label3"
            label.Text = "Filterschwellenwert:"
            Return label
        End Function

        ''' <summary>
        ''' First threshold item; unlike the others its text has no percent sign.
        ''' </summary>
        Private Function __BuildControl__control16() As ListItem
            Dim item As New ListItem()
            item.Text = "0"
            Return item
        End Function

        Private Function __BuildControl__control17() As ListItem
            Dim item As New ListItem()
            item.Text = "25%"
            Return item
        End Function

        Private Function __BuildControl__control18() As ListItem
            Dim item As New ListItem()
            item.Text = "50%"
            Return item
        End Function

        Private Function __BuildControl__control19() As ListItem
            Dim item As New ListItem()
            item.Text = "75%"
            Return item
        End Function

        Private Function __BuildControl__control20() As ListItem
            Dim item As New ListItem()
            item.Text = "100%"
            Return item
        End Function

        ''' <summary>
        ''' The order here fixes the indexes, 0 to 4. For example, picking the third entry gives
        ''' SelectedIndex 2 and SelectedValue "50%", with the percent sign, because no Value is set
        ''' and Value falls back to Text.
        ''' </summary>
        Private Sub __BuildControl__control15(ByVal __ctrl As ListItemCollection)
            Dim item0 As ListItem = __BuildControl__control16()
            __ctrl.Add(item0)
            Dim item25 As ListItem = __BuildControl__control17()
            __ctrl.Add(item25)
            Dim item50 As ListItem = __BuildControl__control18()
            __ctrl.Add(item50)
            Dim item75 As ListItem = __BuildControl__control19()
            __ctrl.Add(item75)
            Dim item100 As ListItem = __BuildControl__control20()
            __ctrl.Add(item100)
        End Sub

        ''' <summary>
        ''' Threshold drop-down, kept narrow at 64 pixels because its longest entry is "100%".
        ''' </summary>
        Private Function __BuildControlddlSchwelle() As DropDownList
            Dim list As New DropDownList()
            ddlSchwelle = list
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            list.ID = "ddlSchwelle"
            list.Width = New Unit(64.0, UnitType.Pixel)
            __BuildControl__control15(list.Items)
            Return list
        End Function

        ''' <summary>
        ''' Option text for adding the recipient address to the friends list.
        ''' </summary>
        Private Function __BuildControl__control22() As ListItem
            Dim item As New ListItem()
            item.Text = "Empfänger E-Mail Adresse zu Freunden hinzufügen"
            Return item
        End Function

        Private Function __BuildControl__control23() As ListItem
            Dim item As New ListItem()
            item.Text = "Ignoriere HTML-Tags (Sperrwortfilter)"
            Return item
        End Function

        Private Function __BuildControl__control24() As ListItem
            Dim item As New ListItem()
            item.Text = "Attachments extrahieren"
            Return item
        End Function

        ''' <summary>
        ''' Index order matters for code that reads Items(n).Selected: 0 is the friends option, 1
        ''' the HTML-tag option, 2 attachment extraction.
        ''' </summary>
        Private Sub __BuildControl__control21(ByVal __ctrl As ListItemCollection)
            Dim friendsItem As ListItem = __BuildControl__control22()
            __ctrl.Add(friendsItem)
            Dim htmlItem As ListItem = __BuildControl__control23()
            __ctrl.Add(htmlItem)
            Dim attachmentItem As ListItem = __BuildControl__control24()
            __ctrl.Add(attachmentItem)
        End Sub

        ''' <summary>
        ''' Options checkbox list; 296 pixels fits the longest option text on one line.
        ''' </summary>
        Private Function __BuildControlCBLOptions() As CheckBoxList
            Dim list As New CheckBoxList()
            CBLOptions = list
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            list.ID = "CBLOptions"
            list.Width = New Unit(296.0, UnitType.Pixel)
            __BuildControl__control21(list.Items)
            Return list
        End Function

        ''' <summary>
        ''' Save button; a click posts back, and any Click handler has to come from the base class.
        ''' </summary>
        Private Function __BuildControlbtnSave() As Button
            Dim button As New Button()
            btnSave = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnSave"
            button.Text = "übernehmen"
            Return button
        End Function

        ''' <summary>
        ''' Error label with no initial text, so it renders as an empty dark red span until its Text
        ''' is set.
        ''' </summary>
        Private Function __BuildControllblError() As Label
            Dim label As New Label()
            lblError = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lblError"
            label.ForeColor = System.Drawing.Color.DarkRed
            Return label
        End Function

        ''' <summary>
        ''' Info label, created with the literal text "Infomessage" until its Text is replaced.
        ''' </summary>
        Private Function __BuildControlInfomessage() As Label
            Dim label As New Label()
            Infomessage = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Infomessage"
            label.Text = "Infomessage"
            Return label
        End Function

        ''' <summary>
        ''' Builds the main content region in render order, alternating markup slices from the
        ''' string resource with the controls between them.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The resource slices are contiguous: 0+1165 gives 1165, 1165+348 gives 1513, and so
            ' on up to 3048+324 = 3372. Changing one length shifts every later slice and would
            ' break the markup.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1165, True))
            Dim gridView As GridView = __BuildControlGVPlugin()
            parser.AddParsedSubObject(gridView)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1165, 348, True))
            Dim spamLabel As Label = __BuildControlLabel1()
            parser.AddParsedSubObject(spamLabel)
            ' The &nbsp; run only pads the space between the two behaviour labels.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp;" & vbCrLf & "                    "))
            Dim noSpamLabel As Label = __BuildControlLabel2()
            parser.AddParsedSubObject(noSpamLabel)
            ' The line break puts the two drop-downs on the row under their captions.
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            Dim spamList As DropDownList = __BuildControlddlSPAM()
            parser.AddParsedSubObject(spamList)
            ' Markup between the two behaviour drop-downs, starting at offset 1513.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1513, 365, True))
            Dim noSpamList As DropDownList = __BuildControlddlNoSPAM()
            parser.AddParsedSubObject(noSpamList)
            ' Markup from offset 1878 that leads up to the send-spam checkbox.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1878, 480, True))
            Dim sendSpamBox As CheckBox = __BuildControlcbSendSpam()
            parser.AddParsedSubObject(sendSpamBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
            Dim thresholdLabel As Label = __BuildControlLabel3()
            parser.AddParsedSubObject(thresholdLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim thresholdList As DropDownList = __BuildControlddlSchwelle()
            parser.AddParsedSubObject(thresholdList)
            ' Markup from offset 2358 between the threshold list and the options list.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2358, 355, True))
            Dim optionsList As CheckBoxList = __BuildControlCBLOptions()
            parser.AddParsedSubObject(optionsList)
            ' Markup from offset 2713 before the save button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2713, 335, True))
            Dim saveButton As Button = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            ' Last resource slice, ending at offset 3372; the markup after it is written inline.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3048, 324, True))
            Dim errorLabel As Label = __BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            ' Closes the div and fieldset opened in the resource markup, so lblError renders
            ' inside the fieldset and Infomessage after it.
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "          "))
            Dim infoLabel As Label = __BuildControlInfomessage()
            parser.AddParsedSubObject(infoLabel)
            ' Closes the outermost div of the content region.
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Top-level menu bar style.
        ''' </summary>
        Private Sub __BuildControl__control25(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        ''' <summary>
        ''' Style for each top-level menu item.
        ''' </summary>
        Private Sub __BuildControl__control26(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        ''' <summary>
        ''' Applied to DynamicHoverStyle, so pop-out items take the same class on hover as they have
        ''' at rest.
        ''' </summary>
        Private Sub __BuildControl__control27(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        ''' <summary>
        ''' Style for the pop-out panel.
        ''' </summary>
        Private Sub __BuildControl__control28(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        ''' <summary>
        ''' Applied to StaticSelectedStyle, so it marks the Filter item, which is the only one with
        ''' Selected set.
        ''' </summary>
        Private Sub __BuildControl__control29(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        ''' <summary>
        ''' Strikeout is set to False explicitly, so the font setting is rendered rather than left
        ''' unset.
        ''' </summary>
        Private Sub __BuildControl__control30(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        Private Function __BuildControl__control32() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/smtpout.aspx"
            item.Text = "Proxy"
            item.Value = "Proxy"
            Return item
        End Function

        ''' <summary>
        ''' Selected = True highlights this page's own entry in the menu.
        ''' </summary>
        Private Function __BuildControl__control33() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Filter.aspx"
            item.Selected = True
            item.Text = "Filter"
            item.Value = "Filter"
            Return item
        End Function

        Private Function __BuildControl__control34() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Whitelist.aspx"
            item.Text = "Whitelist"
            item.Value = "Whitelist"
            Return item
        End Function

        Private Function __BuildControl__control35() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Blacklist.aspx"
            item.Text = "Blacklist"
            item.Value = "Blacklist"
            Return item
        End Function

        Private Function __BuildControl__control36() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Sperrwoerter.aspx"
            item.Text = "Sperrwörter"
            item.Value = "Sperrwörter"
            Return item
        End Function

        Private Function __BuildControl__control37() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Members.aspx"
            item.Text = "Mitglieder"
            item.Value = "Mitglieder"
            Return item
        End Function

        Private Function __BuildControl__control38() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Relay.aspx"
            item.Text = "Relay"
            item.Value = "Relay"
            Return item
        End Function

        Private Function __BuildControl__control39() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Uebermittlung.aspx"
            item.Text = "Übermittlung"
            item.Value = "Übermittlung"
            Return item
        End Function

        Private Function __BuildControl__control40() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/DNSCache.aspx"
            item.Text = "DNS Cache"
            item.Value = "DNS Cache"
            Return item
        End Function

        ''' <summary>
        ''' Items are added at the top level only, and in a horizontal menu this order is their
        ''' left-to-right order.
        ''' </summary>
        Private Sub __BuildControl__control31(ByVal __ctrl As MenuItemCollection)
            Dim proxyItem As MenuItem = __BuildControl__control32()
            __ctrl.Add(proxyItem)
            Dim filterItem As MenuItem = __BuildControl__control33()
            __ctrl.Add(filterItem)
            Dim whitelistItem As MenuItem = __BuildControl__control34()
            __ctrl.Add(whitelistItem)
            Dim blacklistItem As MenuItem = __BuildControl__control35()
            __ctrl.Add(blacklistItem)
            Dim blockedWordsItem As MenuItem = __BuildControl__control36()
            __ctrl.Add(blockedWordsItem)
            Dim membersItem As MenuItem = __BuildControl__control37()
            __ctrl.Add(membersItem)
            Dim relayItem As MenuItem = __BuildControl__control38()
            __ctrl.Add(relayItem)
            Dim transmissionItem As MenuItem = __BuildControl__control39()
            __ctrl.Add(transmissionItem)
            Dim dnsCacheItem As MenuItem = __BuildControl__control40()
            __ctrl.Add(dnsCacheItem)
        End Sub

        Private Sub __BuildControl__control41(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        ''' <summary>
        ''' Builds the navigation menu and stores it in the inherited MainMenu field.
        ''' </summary>
        Private Function __BuildControlMainMenu() As Menu
            Dim menu As New Menu()
            MainMenu = menu
            menu.TemplateControl = Me
            menu.ApplyStyleSheetSkin(Me)
            menu.ID = "MainMenu"
            menu.DynamicEnableDefaultPopOutImage = False
            ' Two dynamic levels would allow pop-outs, but every item here is top-level, so none
            ' appear unless child items are added later.
            menu.MaximumDynamicDisplayLevels = 2
            menu.Orientation = WebControls.Orientation.Horizontal
            menu.StaticEnableDefaultPopOutImage = False
            ' Sets an inline style that positions the menu absolutely, 216 px from the left and 40
            ' px from the top of its positioned container.
            DirectCast(menu, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            ' These helpers change the menu's existing style objects in place; the items are added
            ' between the selected style and the static hover style.
            __BuildControl__control25(menu.StaticMenuStyle)
            __BuildControl__control26(menu.StaticMenuItemStyle)
            __BuildControl__control27(menu.DynamicHoverStyle)
            __BuildControl__control28(menu.DynamicMenuStyle)
            __BuildControl__control29(menu.StaticSelectedStyle)
            __BuildControl__control30(menu.DynamicMenuItemStyle)
            __BuildControl__control31(menu.Items)
            __BuildControl__control41(menu.StaticHoverStyle)
            Return menu
        End Function

        ''' <summary>
        ''' Builds the second content region, which holds only the menu with whitespace around it.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim menu As Menu = __BuildControlMainMenu()
            parser.AddParsedSubObject(menu)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Binds the page to its master page and registers the two content templates; the templates
        ''' are only stored here and run later, when the master page instantiates them.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As smtpout_filter_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Filtereinstellung"
            Me.InitializeCulture()
            ' The key must match a ContentPlaceHolder ID in MasterPage.master, otherwise the
            ' framework throws when it looks up the placeholder.
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            ' Whitespace only; a page with a master page accepts little else outside its content
            ' regions.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' The order matters: the resource pointer must be set before any resource-based literal is
        ''' created, and the tree is built before the file dependencies and request validation are
        ''' set.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, which the framework applies to form, query string and
            ' cookie values when they are read.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed per page type; the framework uses it to check that posted view state belongs to
        ''' this page class.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1725235219
        End Function

        ''' <summary>
        ''' Hands the request to the page's standard processing pipeline.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
