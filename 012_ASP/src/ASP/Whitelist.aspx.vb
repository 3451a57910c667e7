' Builds the whitelist page inside a master page. One content area holds a paged grid with a
' checkbox column, name and email inputs, insert and delete buttons, and error and info labels.
' The other holds a horizontal menu and a row of link buttons to sibling pages. The first instance
' that finds the shared flag unset reads the string resource and the dependency list into shared
' fields. FrameworkInitialize then points each instance at that resource, assembles the tree from
' the build methods and registers the dependencies. Each build method creates one control, stores
' it in its page field, applies skins, sets properties and returns it to the content method that
' places it between literal markup.
Imports System.Net.Mail
Imports System.Web.Mail
Imports System.Security.Cryptography.Rijndael
Imports System.Web.UI
Imports System.Web.UI.WebControls
Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Partial Public Class smtpin_whitelist_aspx
    Inherits newaccountwhite
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' Shared across instances, so later requests reuse the resource and dependency list that the
    ''' first instance read instead of reading them again.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's string resource. FrameworkInitialize hands it to SetStringResourcePointer,
    ''' and the resource-based literals in __BuildControlContent1 are cut from it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the four dependency paths, added to every instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

#Region "Funktionen"
#End Region

#Region "Sub"
#End Region

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/SMTPIN/Whitelist.aspx"
        ' The flag is set only after both shared fields are filled, so an instance that sees it
        ' set finds the resource and dependencies in place.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' In Visual Basic the bound 3 is the highest index, so this array holds four paths, 0
            ' through 3.
            Dim dependencies(3) As String
            dependencies(0) = "~/SMTPIN/Whitelist.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/SMTPIN/Whitelist.aspx.vb"
            ' The page markup, the master page and both code files are recorded as file
            ' dependencies of this page.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Runs on every construction, outside the one-time block, so each instance sets this
        ' timeout, which ASP.NET measures in seconds.
        Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            ' False turns off the wiring of page handlers by method name, such as Page_Load, so
            ' page events reach code only through handlers that are attached explicitly.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Builds the label shown inside the grid's empty-data template; each call returns a new label,
    ''' so each use of the template gets its own instance.
    ''' </summary>
    Private Function __BuildControl__control3() As Label
        Dim ctrl As New Label()
        ctrl.TemplateControl = Me
        ' The skin is applied before ID and Text are set, so values assigned afterwards override
        ' what the skin supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label10"
        ctrl.Text = "Label"
        Dim parser As IParserAccessor = ctrl
        ' A Label turns a parsed literal child into its Text, so the displayed text becomes this
        ' sentence and replaces the "Label" set above.
        parser.AddParsedSubObject(New LiteralControl("Es wurden keine Absender in die Whiteliste eingetragen"))
        Return ctrl
    End Function

    ''' <summary>
    ''' Body of GVWhite's EmptyDataTemplate, run when the grid instantiates that template for a
    ''' bound data source with no rows; the two whitespace literals frame the label.
    ''' </summary>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim emptyLabel As Label = Me.__BuildControl__control3()
        parser.AddParsedSubObject(emptyLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    Private Function __BuildControl__control7() As CheckBox
        Dim ctrl As New CheckBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ' Every data row gets a checkbox with this same ID. The ID stays unique on the page
        ' because each GridViewRow is a naming container.
        ctrl.ID = "Check"
        Return ctrl
    End Function

    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim check As CheckBox = Me.__BuildControl__control7()
        parser.AddParsedSubObject(check)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    Private Function __BuildControl__control5() As TemplateField
        Dim field As New TemplateField()
        ' The template has no extraction method, so this column takes part in no two-way binding.
        ' The grid calls __BuildControl__control6 once per row to fill that row's cell.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6), Nothing)
        Return field
    End Function

    Private Sub __BuildControl__control4(ByVal __ctrl As DataControlFieldCollection)
        Dim field As TemplateField = Me.__BuildControl__control5()
        ' AutoGenerateColumns is not set here, so the GridView default of True applies, and
        ' columns generated from the bound data render after this declared checkbox column.
        __ctrl.Add(field)
    End Sub

    ''' <summary>
    ''' Applied to GVWhite.RowStyle; __BuildControl__control9 and __BuildControl__control10 below
    ''' style the header and the pager rows of the same grid.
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

    Private Function __BuildControlGVWhite() As GridView
        Dim ctrl As New GridView()
        ' Stored in the GVWhite field before anything else, so page code works with this same
        ' instance once the content template has been instantiated.
        GVWhite = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ' The empty-data markup is built on demand through this builder rather than here, so no
        ' label exists until the grid needs the template.
        ctrl.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "GVWhite"
        ' With sorting on, header clicks raise the grid's Sorting event, which page code must
        ' handle when the grid is bound without a data source control.
        ctrl.AllowSorting = True
        ctrl.BorderColor = System.Drawing.Color.White
        ctrl.BorderStyle = BorderStyle.None
        ctrl.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        ctrl.CellPadding = 2
        ' With paging on, 31 bound entries show as three pages of 15, 15 and 1 rows, with the
        ' pager row styled by __BuildControl__control10.
        ctrl.PageSize = 15
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        ctrl.AllowPaging = True
        ' Columns and styles are filled through the grid's own collection and style objects, which
        ' the helpers change in place.
        Me.__BuildControl__control4(ctrl.Columns)
        Me.__BuildControl__control8(ctrl.RowStyle)
        Me.__BuildControl__control9(ctrl.HeaderStyle)
        Me.__BuildControl__control10(ctrl.PagerStyle)
        Return ctrl
    End Function

    Private Function __BuildControlLabel1() As Label
        Dim ctrl As New Label()
        ' Assigning the new control to the Label1 field lets page code reach it; the same pattern
        ' repeats in each build method below that sets a named field.
        Label1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "Name:"
        Return ctrl
    End Function

    Private Function __BuildControlLabel2() As Label
        Dim ctrl As New Label()
        Label2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        ctrl.Text = "Email:"
        Return ctrl
    End Function

    Private Function __BuildControltxtName() As TextBox
        Dim ctrl As New TextBox()
        txtName = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtName"
        Return ctrl
    End Function

    Private Function __BuildControltxtMail() As TextBox
        Dim ctrl As New TextBox()
        txtMail = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtMail"
        Return ctrl
    End Function

    Private Function __BuildControlbtnInsert() As Button
        Dim ctrl As New Button()
        btnInsert = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnInsert"
        ctrl.Text = "Eintragen"
        Return ctrl
    End Function

    Private Function __BuildControlbtnDelete() As Button
        Dim ctrl As New Button()
        btnDelete = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnDelete"
        ctrl.Text = "Löschen"
        Return ctrl
    End Function

    ''' <summary>
    ''' No Text is set, so the error label renders nothing until page code assigns a message, and it
    ''' then shows in dark red.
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

    Private Function __BuildControlInfomessage() As Label
        Dim ctrl As New Label()
        Infomessage = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Infomessage"
        ' Placeholder text that shows until page code replaces it.
        ctrl.Text = "Infomessage"
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills ContentPlaceHolder1. Controls render in the order they are added here, so moving an
    ''' AddParsedSubObject call moves that control in the output.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Takes 690 characters of the string resource starting at offset 1001. The next slice
        ' starts at 1691, which is 1001 plus 690, so the two slices sit end to end in the
        ' resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1001, 690, True))
        Dim grid As GridView = Me.__BuildControlGVWhite()
        parser.AddParsedSubObject(grid)
        ' 1691 plus 374 gives 2065, the start of the third slice. The three slices run on without
        ' gaps even though the inline literals between them are written here in code.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1691, 374, True))
        Dim nameLabel As Label = Me.__BuildControlLabel1()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
        Dim mailLabel As Label = Me.__BuildControlLabel2()
        parser.AddParsedSubObject(mailLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp;&nbsp;<br />" & vbCrLf & "                    "))
        Dim nameBox As TextBox = Me.__BuildControltxtName()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                    "))
        Dim mailBox As TextBox = Me.__BuildControltxtMail()
        parser.AddParsedSubObject(mailBox)
        ' Closes the input cell and opens a cell spanning two columns, so the buttons sit beside
        ' the text boxes rather than under them.
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td colspan=""2"">" & vbCrLf & "                    "))
        Dim insertButton As Button = Me.__BuildControlbtnInsert()
        parser.AddParsedSubObject(insertButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim deleteButton As Button = Me.__BuildControlbtnDelete()
        parser.AddParsedSubObject(deleteButton)
        ' Starts a new row spanning three columns, which puts the error label on its own line
        ' beneath the inputs and buttons.
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"">" & vbCrLf & "                    "))
        Dim errorLabel As Label = Me.__BuildControllblError()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2065, 483, True))
        Dim infoLabel As Label = Me.__BuildControlInfomessage()
        parser.AddParsedSubObject(infoLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Each of the style helpers that follow sets one CSS class. Which menu style it targets is
    ''' decided only by its call in __BuildControlMainMenu.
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
        ' Strikeout is set to False explicitly on dynamic items rather than left to the skin or
        ' CSS.
        __ctrl.Font.Strikeout = False
    End Sub

    Private Function __BuildControl__control18() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SMTPIN/smtpin.aspx"
        item.Text = "Allgemein"
        item.Value = "Allgemein"
        Return item
    End Function

    Private Function __BuildControl__control19() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SMTPIN/Proxy.aspx"
        ' Marked selected, so the StaticSelectedStyle class set by __BuildControl__control15
        ' applies to this item.
        item.Selected = True
        item.Text = "Proxy und Filter"
        item.Value = "Zeitplanung"
        Return item
    End Function

    ''' <summary>
    ''' The items are added in display order, so the horizontal menu shows the general item first.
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

    Private Function __BuildControlMainMenu() As Menu
        Dim ctrl As New Menu()
        MainMenu = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "MainMenu"
        ctrl.DynamicEnableDefaultPopOutImage = False
        ' Allows two pop-out levels, but neither item built here has child items, so no pop-outs
        ' appear.
        ctrl.MaximumDynamicDisplayLevels = 2
        ctrl.Orientation = Orientation.Horizontal
        ctrl.StaticEnableDefaultPopOutImage = False
        ' Written as a raw attribute string through IAttributeAccessor, which places the menu
        ' absolutely over the master page layout.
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
    ''' PostBackUrl makes this button post the form to the proxy page rather than back to this page;
    ''' the other link buttons follow the same pattern with their own targets.
    ''' </summary>
    Private Function __BuildControlLinkButton1() As LinkButton
        Dim ctrl As New LinkButton()
        LinkButton1 = ctrl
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
        ' This link alone is not white, and its target is this page's own path, so it marks the
        ' current page within the link row.
        ctrl.ForeColor = System.Drawing.Color.FromArgb(57, 110, 170)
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
    ''' Fills ContentPlaceHolder2 with the menu and a link row. The links sit in an absolutely
    ''' positioned table whose two empty rows complete the rowspan of 3.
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

    Private Sub __BuildControlTree(ByVal __ctrl As smtpin_whitelist_aspx)
        ' MasterPageFile can be set only before PreInit ends, and this is satisfied because the
        ' method runs from FrameworkInitialize.
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Whitelist"
        Me.InitializeCulture()
        ' The placeholder names must match ContentPlaceHolder IDs in the master page. The
        ' templates are stored here and instantiated when the master page is applied.
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Runs once per instance before the page life cycle starts, and builds the whole control tree.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must precede __BuildControlTree, because CreateResourceBasedLiteralControl reads its
        ' slices from the resource set here.
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Marks the request collections for validation, which is checked when page code later
        ' reads form, query string or cookie values.
        Me.Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns a fixed value instead of computing one, so every instance of this page type
        ' reports the same hash code.
        Return -825012695
    End Function

    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Delegates to the base page, which runs the full page life cycle for the request.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
