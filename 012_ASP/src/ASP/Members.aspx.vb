' Builds the control tree of a members page that runs inside a master page and fills two content
' placeholders. One holds a sortable, paged grid of members plus a text box, action buttons and an
' error label; the other holds a horizontal menu and a row of link buttons to sibling pages. The
' constructor loads shared per-type data once. FrameworkInitialize then points each instance at
' the shared string resource and calls __BuildControlTree, which registers the two content
' builders. Each builder method creates a control, stores it in the matching page member,
' configures it and hands it to its parent through IParserAccessor, with literal HTML between
' controls in render order.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Derives from SMTPMembers and fills that type's control members; nothing in this class binds data
''' or handles clicks.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class smtpin_members_aspx
    Inherits SMTPMembers
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' Shared by all instances; the first constructor sets it to True, so reading the resource and
    ''' wrapping the dependencies happen once per application domain rather than per request.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Page-wide string resource from ReadStringResource; each instance must be pointed at it
    ''' before any resource-based literal is created.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the four files this page depends on, added again on every request in
    ''' FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/SMTPIN/Members.aspx"
        ' Runs only while __initialized is False; once the first instance has filled both shared
        ' fields, later constructions skip straight to the timeout.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' New String(3) allocates four slots, indices 0 to 3: the page, the master page and
            ' their two code files.
            Dim dependencies As String() = New String(3) {}
            dependencies(0) = "~/SMTPIN/Members.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/SMTPIN/Members.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Set on every construction, outside the one-time block; the value is in seconds.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means lifecycle handlers are not hooked up by method name, such as
    ''' Page_Load; a handler must be attached explicitly to run.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Dim result As Boolean = False
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Label for an empty grid. Its Text starts as "Label", but a Label that receives a parsed
    ''' literal takes the literal's text as its Text, so it renders "Keine Mitglieder eingetragen."
    ''' instead.
    ''' </summary>
    Private Function __BuildControl__control3() As Label
        Dim result As Label
        Dim control As New Label()
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "Label10"
        control.Text = "Label"
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(New LiteralControl("Keine Mitglieder eingetragen."))
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Fills the grid's empty-data container with whitespace, the label and more whitespace; each
    ''' instantiation gets a fresh label.
    ''' </summary>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim emptyLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        emptyLabel = __BuildControl__control3()
        parser.AddParsedSubObject(emptyLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Checkbox for one grid row. Every row gets its own instance with ID "Check". The IDs do not
    ''' clash because each GridViewRow is a naming container, so the rendered IDs carry the row's
    ''' prefix.
    ''' </summary>
    Private Function __BuildControl__control7() As CheckBox
        Dim result As CheckBox
        Dim control As New CheckBox()
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "Check"
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Item template body, called once per data row; it wraps the checkbox in whitespace literals.
    ''' </summary>
    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim check As CheckBox
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        check = __BuildControl__control7()
        parser.AddParsedSubObject(check)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    Private Function __BuildControl__control5() As TemplateField
        Dim result As TemplateField
        Dim field As New TemplateField()
        ' Bindable builder with Nothing as the extract method, so the column supplies no two-way
        ' bound values; a checkbox state has to be read from that row's "Check" control.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6), Nothing)
        result = field
        Return result
    End Function

    ''' <summary>
    ''' The only declared column. AutoGenerateColumns keeps its default of True, so data fields
    ''' appear as generated columns after this checkbox column.
    ''' </summary>
    Private Sub __BuildControl__control4(ByVal __ctrl As DataControlFieldCollection)
        Dim field As TemplateField = __BuildControl__control5()
        __ctrl.Add(field)
    End Sub

    ''' <summary>
    ''' Rows use the "row1" class and are centered. The header below uses "grid-header" and is also
    ''' centered, while the pager style only shrinks its font.
    ''' </summary>
    Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "row1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-header"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
        __ctrl.Font.Size = FontUnit.Small
    End Sub

    ''' <summary>
    ''' The grid spans the full width, has no visible border and uses 2-pixel cell padding. Sorting
    ''' and paging are both on, so header and pager clicks raise Sorting and PageIndexChanging
    ''' events.
    ''' </summary>
    Private Function __BuildControlGVMember() As GridView
        Dim result As GridView
        Dim control As New GridView()
        ' Assigned to GVMember before configuration, so the page's other code reaches the grid
        ' directly instead of looking it up by ID.
        GVMember = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        ' Non-bindable builder; the empty-data content is instantiated only when the bound data
        ' has no rows.
        control.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        control.ID = "GVMember"
        control.AllowSorting = True
        control.BorderColor = System.Drawing.Color.White
        control.BorderStyle = BorderStyle.None
        control.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        control.CellPadding = 2
        control.Width = New Unit(100.0R, UnitType.Percentage)
        control.AllowPaging = True
        ' The grid creates its column collection and style objects itself, so these helpers fill
        ' them in place.
        __BuildControl__control4(control.Columns)
        __BuildControl__control8(control.RowStyle)
        __BuildControl__control9(control.HeaderStyle)
        __BuildControl__control10(control.PagerStyle)
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Input box, 248 pixels wide, placed in the action table beside the add and edit buttons.
    ''' </summary>
    Private Function __BuildControltxtInserts() As TextBox
        Dim result As TextBox
        Dim control As New TextBox()
        txtInserts = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "txtInserts"
        control.Width = New Unit(248.0R, UnitType.Pixel)
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Every action button follows the same pattern: store it in the page member, apply the theme
    ''' skin, then set the ID and caption. Add and delete get fixed widths of 96 and 88 pixels; edit
    ''' and import keep their natural width.
    ''' </summary>
    Private Function __BuildControlbtnNew() As Button
        Dim result As Button
        Dim control As New Button()
        btnNew = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "btnNew"
        control.Text = "hinzufügen"
        control.Width = New Unit(96.0R, UnitType.Pixel)
        result = control
        Return result
    End Function

    Private Function __BuildControlbtnEdit() As Button
        Dim result As Button
        Dim control As New Button()
        btnEdit = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "btnEdit"
        control.Text = "bearbeiten"
        result = control
        Return result
    End Function

    Private Function __BuildControlbtnImport() As Button
        Dim result As Button
        Dim control As New Button()
        btnImport = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "btnImport"
        control.Text = "importieren"
        result = control
        Return result
    End Function

    Private Function __BuildControlbtnDelete() As Button
        Dim result As Button
        Dim control As New Button()
        btnDelete = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "btnDelete"
        control.Text = "löschen"
        control.Width = New Unit(88.0R, UnitType.Pixel)
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Error text appears in dark red below the action table and stays empty until the page sets
    ''' its Text.
    ''' </summary>
    Private Function __BuildControllblError() As Label
        Dim result As Label
        Dim control As New Label()
        lblError = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "lblError"
        control.ForeColor = System.Drawing.Color.DarkRed
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Content of ContentPlaceHolder1. Controls and literals are added in strict render order, so
    ''' moving a call moves the control within the HTML table that the literals open and close.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim grid As GridView
        Dim inserts As TextBox
        Dim newButton, editButton, importButton, deleteButton As Button
        Dim errorLabel As Label
        Dim parser As IParserAccessor = __ctrl
        ' Opening markup is a slice of the shared string resource, 641 characters from offset
        ' 5910, with the True flag marking the slice as ASCII only. This works only after
        ' FrameworkInitialize has set the resource pointer.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5910, 641, True))
        grid = __BuildControlGVMember()
        parser.AddParsedSubObject(grid)
        ' The second slice starts at 6551, which is 5910 plus 641, so the two slices are adjacent
        ' in the resource with the grid placed between them; this one runs 425 characters up to
        ' the text box.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6551, 425, True))
        inserts = __BuildControltxtInserts()
        parser.AddParsedSubObject(inserts)
        ' Closes the text box's cell and opens a 15-pixel-high cell for the add button; the next
        ' literal does the same for edit, in a 7-pixel-wide cell.
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td style=""height: 15px"">" & vbCrLf & "                            "))
        newButton = __BuildControlbtnNew()
        parser.AddParsedSubObject(newButton)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td style=""width: 7px; height: 15px"">" & vbCrLf & "                            "))
        editButton = __BuildControlbtnEdit()
        parser.AddParsedSubObject(editButton)
        ' Ends the first row and starts a second row whose first cell, 421 pixels wide, stays
        ' empty, so import and delete line up under add and edit.
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""width: 421px"">" & vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                            "))
        importButton = __BuildControlbtnImport()
        parser.AddParsedSubObject(importButton)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td style=""width: 7px"">" & vbCrLf & "                            "))
        deleteButton = __BuildControlbtnDelete()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                "))
        errorLabel = __BuildControllblError()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "            </fieldset>" & vbCrLf & "            </div>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Each menu style helper sets one CSS class on a style object of MainMenu; the dynamic item
    ''' style also turns strikeout off explicitly.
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

    Private Sub __BuildControl__control16(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuPopupItem"
        __ctrl.Font.Strikeout = False
    End Sub

    Private Function __BuildControl__control18() As MenuItem
        Dim result As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SMTPIN/smtpin.aspx"
        item.Text = "Allgemein"
        item.Value = "Allgemein"
        result = item
        Return result
    End Function

    Private Function __BuildControl__control19() As MenuItem
        Dim result As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SMTPIN/Proxy.aspx"
        ' Marked Selected, so the menu renders this item with the StaticSelectedStyle class
        ' "menuSelectedItem"; code reading the selected item's Value gets "Zeitplanung".
        item.Selected = True
        item.Text = "Proxy und Filter"
        item.Value = "Zeitplanung"
        result = item
        Return result
    End Function

    Private Sub __BuildControl__control17(ByVal __ctrl As MenuItemCollection)
        Dim generalItem As MenuItem = __BuildControl__control18()
        __ctrl.Add(generalItem)
        Dim proxyItem As MenuItem = __BuildControl__control19()
        __ctrl.Add(proxyItem)
    End Sub

    Private Sub __BuildControl__control20(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuItemHover"
    End Sub

    ''' <summary>
    ''' Horizontal menu with no pop-out images at either level and up to two levels of dynamic
    ''' submenus; only the two static items are added.
    ''' </summary>
    Private Function __BuildControlMainMenu() As Menu
        Dim result As Menu
        Dim control As New Menu()
        MainMenu = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "MainMenu"
        control.DynamicEnableDefaultPopOutImage = False
        control.MaximumDynamicDisplayLevels = 2
        control.Orientation = Orientation.Horizontal
        control.StaticEnableDefaultPopOutImage = False
        ' Set as a raw attribute, so the style renders verbatim and places the menu absolutely at
        ' 216 pixels left and 40 pixels top, with z-index 100.
        CType(control, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
        __BuildControl__control11(control.StaticMenuStyle)
        __BuildControl__control12(control.StaticMenuItemStyle)
        __BuildControl__control13(control.DynamicHoverStyle)
        __BuildControl__control14(control.DynamicMenuStyle)
        __BuildControl__control15(control.StaticSelectedStyle)
        __BuildControl__control16(control.DynamicMenuItemStyle)
        __BuildControl__control17(control.Items)
        __BuildControl__control20(control.StaticHoverStyle)
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Each link button has a PostBackUrl, so a click submits the form to that page rather than
    ''' back to this one; all are bold and white except the members link.
    ''' </summary>
    Private Function __BuildControlLinkButton1() As LinkButton
        Dim result As LinkButton
        Dim control As New LinkButton()
        LinkButton1 = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "LinkButton1"
        control.Font.Bold = True
        control.ForeColor = System.Drawing.Color.White
        control.PostBackUrl = "~/SMTPIN/proxy.aspx"
        Dim parser As IParserAccessor = control
        ' Like Label, a LinkButton turns a parsed literal into its Text, so the caption becomes
        ' "Proxyeigenschaften".
        parser.AddParsedSubObject(New LiteralControl("Proxyeigenschaften"))
        result = control
        Return result
    End Function

    Private Function __BuildControlLinkButton2() As LinkButton
        Dim result As LinkButton
        Dim control As New LinkButton()
        LinkButton2 = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "LinkButton2"
        control.Font.Bold = True
        control.ForeColor = System.Drawing.Color.White
        control.PostBackUrl = "~/SMTPIN/filter.aspx"
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(New LiteralControl("Filtereigenschaften"))
        result = control
        Return result
    End Function

    Private Function __BuildControlLinkButton3() As LinkButton
        Dim result As LinkButton
        Dim control As New LinkButton()
        LinkButton3 = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "LinkButton3"
        control.Font.Bold = True
        control.ForeColor = System.Drawing.Color.White
        control.PostBackUrl = "~/SMTPIN/Whitelist.aspx"
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(New LiteralControl("Whitelist"))
        result = control
        Return result
    End Function

    Private Function __BuildControlLinkButton4() As LinkButton
        Dim result As LinkButton
        Dim control As New LinkButton()
        LinkButton4 = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "LinkButton4"
        control.Font.Bold = True
        control.ForeColor = System.Drawing.Color.White
        control.PostBackUrl = "~/SMTPIN/Blacklist.aspx"
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(New LiteralControl("Blacklist"))
        result = control
        Return result
    End Function

    Private Function __BuildControlLinkButton5() As LinkButton
        Dim result As LinkButton
        Dim control As New LinkButton()
        LinkButton5 = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "LinkButton5"
        control.Font.Bold = True
        ' Color (57, 110, 170) sets this link apart from the white ones; it is the link whose
        ' target is this same Members page.
        control.ForeColor = System.Drawing.Color.FromArgb(57, 110, 170)
        control.PostBackUrl = "~/SMTPIN/Members.aspx"
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(New LiteralControl("Mitglieder"))
        result = control
        Return result
    End Function

    Private Function __BuildControlLinkButton6() As LinkButton
        Dim result As LinkButton
        Dim control As New LinkButton()
        LinkButton6 = control
        control.TemplateControl = Me
        control.ApplyStyleSheetSkin(Me)
        control.ID = "LinkButton6"
        control.Font.Bold = True
        control.ForeColor = System.Drawing.Color.White
        control.PostBackUrl = "~/SMTPIN/Relay.aspx"
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(New LiteralControl("Relay"))
        result = control
        Return result
    End Function

    ''' <summary>
    ''' Content of ContentPlaceHolder2: the menu, then a table positioned at left 248 and top 64 and
    ''' 576 pixels wide. Its single cell spans eight columns and three rows and holds all six links;
    ''' the last two rows are empty.
    ''' </summary>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim mainMenuControl As Menu
        Dim proxyLink, filterLink, whitelistLink, blacklistLink, membersLink, relayLink As LinkButton
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        mainMenuControl = __BuildControlMainMenu()
        parser.AddParsedSubObject(mainMenuControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <table style=""z-index: 102; left: 248px; width: 576px; position: absolute; top: 64px;" & vbCrLf & "        border-collapse: collapse; height: 1px"">" & vbCrLf & "        <tr>" & vbCrLf & "            <td colspan=""8"" rowspan=""3"" style=""width: 574px; height: 15px"">" & vbCrLf & "                "))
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
        ' Unlike the links before it, no &nbsp; follows this link. The gap to Relay is only the
        ' collapsed whitespace of the line break.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        relayLink = __BuildControlLinkButton6()
        parser.AddParsedSubObject(relayLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "    </table>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the master page file and title first, then initializes the culture, then registers both
    ''' content builders by placeholder ID; the master later instantiates each builder into the
    ''' ContentPlaceHolder with that ID.
    ''' </summary>
    Private Sub __BuildControlTree(ByVal __ctrl As smtpin_members_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Mitglieder"
        InitializeCulture()
        AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Order matters here. The base initializes first, and the resource pointer is set before the
    ''' tree is built because __BuildControlContent1 reads slices of it. File dependencies are added
    ''' once the tree exists.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so form, query string and cookie values are checked for
        ' markup when first read, and a flagged value raises an exception.
        Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns the same constant for every instance, so all requests to this page report one type
    ''' hash.
    ''' </summary>
    Public Overrides Function GetTypeHashCode() As Integer
        Dim result As Integer = 987649383
        Return result
    End Function

    ''' <summary>
    ''' Passes straight to the base page's request processing and adds no behavior.
    ''' </summary>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
