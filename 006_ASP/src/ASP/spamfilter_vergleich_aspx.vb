' Builds and serves the comparison page at ~/SpamFilter/vergleich.aspx on top of the
' SpamFilter_vergleich page class. The constructor fills three shared fields once per application
' domain. FrameworkInitialize then hands the string resource and the dependency list to each page
' instance before it builds the control tree. __BuildControlTree registers two content templates
' for the master page. Each template calls a chain of private builder methods that create the
' comparison grid with its columns and styles, the two delete buttons and the horizontal
' navigation menu. Named controls are assigned to the inherited fields so event code works on the
' same instances.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class spamfilter_vergleich_aspx
        Inherits Global.SpamFilter_vergleich
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Shared by every instance and set by the first constructor. The resource read and
        ''' dependency wrapping therefore run once per application domain, not once per request.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Page string resource; __BuildControlContent1 reads literal markup blocks from it by
        ''' offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the four files the page depends on, handed to the framework in
        ''' FrameworkInitialize on each request.
        ''' </summary>
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/SpamFilter/vergleich.aspx"
            ' Only the first instance does this work; later instances reuse the shared values.
            If (spamfilter_vergleich_aspx.__initialized = False) Then
                spamfilter_vergleich_aspx.__stringResource = Me.ReadStringResource()
                ' New String(3) creates four slots, indices 0 to 3, one for each dependency
                ' assigned below.
                Dim dependencies() As String = New String(3) {}
                dependencies(0) = "~/SpamFilter/vergleich.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SpamFilter/vergleich.aspx.vb"
                spamfilter_vergleich_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                spamfilter_vergleich_aspx.__initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so a request to this page may run for up to
            ' 30,000,000 seconds before the server ends it.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic wiring of handlers by method name. Page events must
        ''' be attached in other ways, such as Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Label shown when the grid has no rows. A Label treats a parsed literal as its text, so
        ''' the literal added below replaces the earlier "Label" text, and "0 gleiche Einträge" is
        ''' what renders.
        ''' </summary>
        Private Function __BuildControl__control3() As Label
            Dim emptyLabel As New Label()
            emptyLabel.TemplateControl = Me
            emptyLabel.ApplyStyleSheetSkin(Me)
            emptyLabel.ID = "Label10"
            emptyLabel.Text = "Label"
            Dim parser As IParserAccessor = CType(emptyLabel, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("0 gleiche Einträge"))
            Return emptyLabel
        End Function

        ''' <summary>
        ''' Callback for GridView.EmptyDataTemplate. It fills the container with leading whitespace,
        ''' the empty-data label and trailing whitespace, in that order.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim emptyLabel As Label
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            emptyLabel = Me.__BuildControl__control3()
            parser.AddParsedSubObject(emptyLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' The grid binds columns by these DataField names. The bound data must expose columns
        ''' named exactly Sperrwort, GOOD#, BAD#, GOOD% and BAD%, or DataBind throws.
        ''' </summary>
        Private Function __BuildControl__control5() As BoundField
            Dim wordField As New BoundField()
            wordField.DataField = "Sperrwort"
            wordField.HeaderText = "Sperrwort"
            wordField.ReadOnly = True
            wordField.SortExpression = "Id"
            Return wordField
        End Function

        Private Function __BuildControl__control6() As BoundField
            Dim goodCountField As New BoundField()
            goodCountField.DataField = "GOOD#"
            goodCountField.HeaderText = "GOOD#"
            goodCountField.SortExpression = "Description"
            Return goodCountField
        End Function

        Private Function __BuildControl__control7() As BoundField
            Dim badCountField As New BoundField()
            badCountField.DataField = "BAD#"
            badCountField.HeaderText = "BAD#"
            badCountField.SortExpression = "ManagerUserName"
            Return badCountField
        End Function

        Private Function __BuildControl__control8() As BoundField
            Dim goodPercentField As New BoundField()
            goodPercentField.DataField = "GOOD%"
            goodPercentField.HeaderText = "GOOD%"
            goodPercentField.ReadOnly = True
            goodPercentField.SortExpression = "ActualDuration"
            Return goodPercentField
        End Function

        Private Function __BuildControl__control9() As BoundField
            Dim badPercentField As New BoundField()
            badPercentField.DataField = "BAD%"
            badPercentField.HeaderText = "BAD%"
            badPercentField.ReadOnly = True
            badPercentField.SortExpression = "ActualDuration"
            Return badPercentField
        End Function

        ''' <summary>
        ''' The order of the Add calls is the left-to-right column order: word, good count, bad
        ''' count, good percent, bad percent.
        ''' </summary>
        Private Sub __BuildControl__control4(ByVal __ctrl As DataControlFieldCollection)
            Dim wordField As BoundField = Me.__BuildControl__control5()
            __ctrl.Add(wordField)
            Dim goodCountField As BoundField = Me.__BuildControl__control6()
            __ctrl.Add(goodCountField)
            Dim badCountField As BoundField = Me.__BuildControl__control7()
            __ctrl.Add(badCountField)
            Dim goodPercentField As BoundField = Me.__BuildControl__control8()
            __ctrl.Add(goodPercentField)
            Dim badPercentField As BoundField = Me.__BuildControl__control9()
            __ctrl.Add(badPercentField)
        End Sub

        ''' <summary>
        ''' Applied to RowStyle; the two methods below style the header and the pager.
        ''' </summary>
        Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "row1"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        Private Sub __BuildControl__control11(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-header"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
            __ctrl.Font.Size = FontUnit.Small
        End Sub

        ''' <summary>
        ''' Creates the grid and stores it in the inherited GVVergleich field before any other
        ''' setup, so code-behind sees this same instance. It then sets layout, sorting and paging,
        ''' and finally adds the columns and styles.
        ''' </summary>
        Private Function __BuildControlGVVergleich() As GridView
            Dim grid As New GridView()
            Me.GVVergleich = grid
            grid.TemplateControl = Me
            ' The skin is applied before the explicit settings below, so the values set here
            ' override the stylesheet theme.
            grid.ApplyStyleSheetSkin(Me)
            ' Delegate to __BuildControl__control2, which runs only when the bound data has no
            ' rows.
            grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            grid.ID = "GVVergleich"
            grid.AllowSorting = True
            ' Columns are not generated from the data, so only the five bound fields from
            ' __BuildControl__control4 appear, whatever else the source holds.
            grid.AutoGenerateColumns = False
            grid.BorderColor = Global.System.Drawing.Color.White
            grid.BorderStyle = WebControls.BorderStyle.None
            grid.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            grid.CellPadding = 2
            ' Example: 40 bound rows give three pages of 15, 15 and 10 rows.
            grid.PageSize = 15
            grid.Width = New Unit(100.0R, UnitType.Percentage)
            grid.AllowPaging = True
            Me.__BuildControl__control4(grid.Columns)
            Me.__BuildControl__control10(grid.RowStyle)
            Me.__BuildControl__control11(grid.HeaderStyle)
            Me.__BuildControl__control12(grid.PagerStyle)
            Return grid
        End Function

        ''' <summary>
        ''' Stored in the inherited btnDeleteWhite field so the page class can respond to its
        ''' clicks; btnDeleteBlack below follows the same pattern.
        ''' </summary>
        Private Function __BuildControlbtnDeleteWhite() As Button
            Dim deleteWhiteButton As New Button()
            Me.btnDeleteWhite = deleteWhiteButton
            deleteWhiteButton.TemplateControl = Me
            deleteWhiteButton.ApplyStyleSheetSkin(Me)
            deleteWhiteButton.ID = "btnDeleteWhite"
            deleteWhiteButton.Text = "aus Good-Liste entfernen"
            Return deleteWhiteButton
        End Function

        Private Function __BuildControlbtnDeleteBlack() As Button
            Dim deleteBlackButton As New Button()
            Me.btnDeleteBlack = deleteBlackButton
            deleteBlackButton.TemplateControl = Me
            deleteBlackButton.ApplyStyleSheetSkin(Me)
            deleteBlackButton.ID = "btnDeleteBlack"
            deleteBlackButton.Text = "aus Bad-Liste entfernen"
            Return deleteBlackButton
        End Function

        ''' <summary>
        ''' Template for ContentPlaceHolder1. It adds a literal read from the string resource at
        ''' offset 4476 with length 589, then the grid, then a second literal at offset 5065 with
        ''' length 329. Since 4476 + 589 = 5065, the two blocks sit back to back in the resource.
        ''' Both buttons and the closing markup follow. The offsets must match the resource attached
        ''' in FrameworkInitialize.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim grid As GridView
            Dim deleteWhiteButton As Button
            Dim deleteBlackButton As Button
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4476, 589, True))
            grid = Me.__BuildControlGVVergleich()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5065, 329, True))
            deleteWhiteButton = Me.__BuildControlbtnDeleteWhite()
            parser.AddParsedSubObject(deleteWhiteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp;"))
            deleteBlackButton = Me.__BuildControlbtnDeleteBlack()
            parser.AddParsedSubObject(deleteBlackButton)
            ' Closes td, tr, table, div and fieldset elements, so it must stay matched with the
            ' markup emitted before the buttons.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Each of the style callbacks below sets one CSS class on a menu style that
        ''' __BuildControlMainMenu passes in.
        ''' </summary>
        Private Sub __BuildControl__control13(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control14(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control15(ByVal __ctrl As WebControls.Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control16(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control17(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        Private Sub __BuildControl__control18(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        ''' <summary>
        ''' The three entries link to the good list, the bad list and this page. Only the Vergleich
        ''' entry is marked Selected, so StaticSelectedStyle (menuSelectedItem) highlights it.
        ''' </summary>
        Private Function __BuildControl__control20() As MenuItem
            Dim goodItem As New MenuItem()
            goodItem.NavigateUrl = "~/SpamFilter/goodkeylist.aspx"
            goodItem.Text = "Good Keylist"
            goodItem.Value = "Good Keylist"
            Return goodItem
        End Function

        Private Function __BuildControl__control21() As MenuItem
            Dim badItem As New MenuItem()
            badItem.NavigateUrl = "~/SpamFilter/badkeylist.aspx"
            badItem.Text = "Bad Keylist"
            badItem.Value = "Bad Keylist"
            Return badItem
        End Function

        Private Function __BuildControl__control22() As MenuItem
            Dim compareItem As New MenuItem()
            compareItem.NavigateUrl = "~/SpamFilter/vergleich.aspx"
            compareItem.Selected = True
            compareItem.Text = "Vergleich"
            compareItem.Value = "Vergleich"
            Return compareItem
        End Function

        ''' <summary>
        ''' Items appear in the order they are added.
        ''' </summary>
        Private Sub __BuildControl__control19(ByVal __ctrl As MenuItemCollection)
            Dim goodItem As MenuItem = Me.__BuildControl__control20()
            __ctrl.Add(goodItem)
            Dim badItem As MenuItem = Me.__BuildControl__control21()
            __ctrl.Add(badItem)
            Dim compareItem As MenuItem = Me.__BuildControl__control22()
            __ctrl.Add(compareItem)
        End Sub

        Private Sub __BuildControl__control23(ByVal __ctrl As WebControls.Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        ''' <summary>
        ''' Creates the navigation menu, stores it in MainMenu, then applies position, styles and
        ''' items. MaximumDynamicDisplayLevels 2 allows pop-out levels below the static items,
        ''' although the items added here have no children.
        ''' </summary>
        Private Function __BuildControlMainMenu() As WebControls.Menu
            Dim mainMenuControl As New WebControls.Menu()
            Me.MainMenu = mainMenuControl
            mainMenuControl.TemplateControl = Me
            mainMenuControl.ApplyStyleSheetSkin(Me)
            mainMenuControl.ID = "MainMenu"
            mainMenuControl.DynamicEnableDefaultPopOutImage = False
            mainMenuControl.MaximumDynamicDisplayLevels = 2
            mainMenuControl.Orientation = WebControls.Orientation.Horizontal
            mainMenuControl.StaticEnableDefaultPopOutImage = False
            ' The inline style positions the menu absolutely, 216px from the left and 40px from
            ' the top, with z-index 100 to keep it above lower layers.
            CType(mainMenuControl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            Me.__BuildControl__control13(mainMenuControl.StaticMenuStyle)
            Me.__BuildControl__control14(mainMenuControl.StaticMenuItemStyle)
            Me.__BuildControl__control15(mainMenuControl.DynamicHoverStyle)
            Me.__BuildControl__control16(mainMenuControl.DynamicMenuStyle)
            Me.__BuildControl__control17(mainMenuControl.StaticSelectedStyle)
            Me.__BuildControl__control18(mainMenuControl.DynamicMenuItemStyle)
            Me.__BuildControl__control19(mainMenuControl.Items)
            Me.__BuildControl__control23(mainMenuControl.StaticHoverStyle)
            Return mainMenuControl
        End Function

        ''' <summary>
        ''' Template for ContentPlaceHolder2: a non-breaking space, then the menu, then a line
        ''' break.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim mainMenuControl As WebControls.Menu
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    &nbsp;" & vbCrLf & "    "))
            mainMenuControl = Me.__BuildControlMainMenu()
            parser.AddParsedSubObject(mainMenuControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' MasterPageFile may only be set before PreInit ends; this method runs from
        ''' FrameworkInitialize, which is early enough. AddContentTemplate names must match
        ''' ContentPlaceHolder IDs in the master page, or the page fails when the master is applied.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_vergleich_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Vergleich"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs before the page life cycle. It attaches the shared string resource at offset 0 so
        ''' resource-based literals can be read, then builds the tree and registers the file
        ''' dependencies. Last, it turns on request validation so later reads of form, query string
        ''' and cookie values are checked.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(spamfilter_vergleich_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(spamfilter_vergleich_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed value that the framework uses to identify this page type.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -194791184
        End Function

        ''' <summary>
        ''' Delegates to the base page, which runs the full life cycle, including
        ''' FrameworkInitialize.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
