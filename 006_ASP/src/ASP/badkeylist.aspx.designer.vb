Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class spamfilter_badkeylist_aspx
    Inherits Global.SpamFilter_badkeylist

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/SpamFilter/badkeylist.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(3) As String
            dependencies(0) = "~/SpamFilter/badkeylist.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/SpamFilter/badkeylist.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    Private Function __BuildControl__control3() As Label
        Dim lblEmpty As New Label()
        lblEmpty.TemplateControl = Me
        lblEmpty.ApplyStyleSheetSkin(Me)
        lblEmpty.ID = "Label10"
        lblEmpty.Text = "Label"
        Dim parser As IParserAccessor = lblEmpty
        parser.AddParsedSubObject(New LiteralControl("Sie haben keine Mails von denen Sie lernen könnten."))
        Return lblEmpty
    End Function

    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim lblEmpty As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        lblEmpty = __BuildControl__control3()
        parser.AddParsedSubObject(lblEmpty)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    Private Function __BuildControl__control7() As CheckBox
        Dim chkItem As New CheckBox()
        chkItem.TemplateControl = Me
        chkItem.ApplyStyleSheetSkin(Me)
        chkItem.ID = "Check"
        Return chkItem
    End Function

    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim chkItem As CheckBox
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        chkItem = __BuildControl__control7()
        parser.AddParsedSubObject(chkItem)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    Private Function __BuildControl__control5() As TemplateField
        Dim checkField As New TemplateField()
        checkField.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6), Nothing)
        Return checkField
    End Function

    Private Sub __BuildControl__control4(ByVal __ctrl As DataControlFieldCollection)
        Dim checkField As TemplateField = __BuildControl__control5()
        __ctrl.Add(checkField)
    End Sub

    Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "row1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
        __ctrl.Font.Size = FontUnit.Small
    End Sub

    Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-header"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    Private Function __BuildControlGVBad() As GridView
        Dim grid As New GridView()
        Me.GVBad = grid
        grid.TemplateControl = Me
        grid.ApplyStyleSheetSkin(Me)
        grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        grid.ID = "GVBad"
        grid.AllowPaging = True
        grid.AllowSorting = True
        grid.BorderColor = System.Drawing.Color.White
        grid.BorderStyle = WebControls.BorderStyle.None
        grid.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        grid.CellPadding = 2
        grid.PageSize = 15
        grid.Width = New Unit(99.0R, UnitType.Percentage)
        DirectCast(grid, IAttributeAccessor).SetAttribute("style", "text-align: left")
        __BuildControl__control4(grid.Columns)
        __BuildControl__control8(grid.RowStyle)
        __BuildControl__control9(grid.PagerStyle)
        __BuildControl__control10(grid.HeaderStyle)
        Return grid
    End Function

    Private Function __BuildControlButton1() As Button
        Dim okButton As New Button()
        Me.Button1 = okButton
        okButton.TemplateControl = Me
        okButton.ApplyStyleSheetSkin(Me)
        okButton.ID = "Button1"
        okButton.Text = "OK"
        okButton.Width = New Unit(56.0R, UnitType.Pixel)
        Return okButton
    End Function

    Private Function __BuildControlButton2() As Button
        Dim cancelButton As New Button()
        Me.Button2 = cancelButton
        cancelButton.TemplateControl = Me
        cancelButton.ApplyStyleSheetSkin(Me)
        cancelButton.ID = "Button2"
        cancelButton.Text = "Abbruch"
        Return cancelButton
    End Function

    Private Function __BuildControllblNumber() As Label
        Dim numberLabel As New Label()
        Me.lblNumber = numberLabel
        numberLabel.TemplateControl = Me
        numberLabel.ApplyStyleSheetSkin(Me)
        numberLabel.ID = "lblNumber"
        numberLabel.ForeColor = System.Drawing.Color.RoyalBlue
        Return numberLabel
    End Function

    Private Function __BuildControllblError() As Label
        Dim errorLabel As New Label()
        Me.lblError = errorLabel
        errorLabel.TemplateControl = Me
        errorLabel.ApplyStyleSheetSkin(Me)
        errorLabel.ID = "lblError"
        errorLabel.ForeColor = System.Drawing.Color.DarkRed
        Return errorLabel
    End Function

    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim grid As GridView
        Dim okButton, cancelButton As Button
        Dim numberLabel, errorLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3471, 635, True))
        grid = __BuildControlGVBad()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4106, 370, True))
        okButton = __BuildControlButton1()
        parser.AddParsedSubObject(okButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        cancelButton = __BuildControlButton2()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        numberLabel = __BuildControllblNumber()
        parser.AddParsedSubObject(numberLabel)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""height: 15px"">" & vbCrLf & "                    "))
        errorLabel = __BuildControllblError()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    Private Sub __BuildControl__control11(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menu"
    End Sub

    Private Sub __BuildControl__control12(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuItem"
    End Sub

    Private Sub __BuildControl__control13(ByVal __ctrl As WebControls.Style)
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
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/goodkeylist.aspx"
        item.Text = "Good Keylist"
        item.Value = "Good Keylist"
        Return item
    End Function

    Private Function __BuildControl__control19() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/badkeylist.aspx"
        item.Selected = True
        item.Text = "Bad Keylist"
        item.Value = "Bad Keylist"
        Return item
    End Function

    Private Function __BuildControl__control20() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/vergleich.aspx"
        item.Text = "Vergleich"
        item.Value = "Vergleich"
        Return item
    End Function

    Private Sub __BuildControl__control17(ByVal __ctrl As MenuItemCollection)
        Dim goodItem As MenuItem = __BuildControl__control18()
        __ctrl.Add(goodItem)
        Dim badItem As MenuItem = __BuildControl__control19()
        __ctrl.Add(badItem)
        Dim compareItem As MenuItem = __BuildControl__control20()
        __ctrl.Add(compareItem)
    End Sub

    Private Sub __BuildControl__control21(ByVal __ctrl As WebControls.Style)
        __ctrl.CssClass = "menuItemHover"
    End Sub

    Private Function __BuildControlMainMenu() As Menu
        Dim navigationMenu As New Menu()
        Me.MainMenu = navigationMenu
        navigationMenu.TemplateControl = Me
        navigationMenu.ApplyStyleSheetSkin(Me)
        navigationMenu.ID = "MainMenu"
        navigationMenu.DynamicEnableDefaultPopOutImage = False
        navigationMenu.MaximumDynamicDisplayLevels = 2
        navigationMenu.Orientation = WebControls.Orientation.Horizontal
        navigationMenu.StaticEnableDefaultPopOutImage = False
        DirectCast(navigationMenu, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
        __BuildControl__control11(navigationMenu.StaticMenuStyle)
        __BuildControl__control12(navigationMenu.StaticMenuItemStyle)
        __BuildControl__control13(navigationMenu.DynamicHoverStyle)
        __BuildControl__control14(navigationMenu.DynamicMenuStyle)
        __BuildControl__control15(navigationMenu.StaticSelectedStyle)
        __BuildControl__control16(navigationMenu.DynamicMenuItemStyle)
        __BuildControl__control17(navigationMenu.Items)
        __BuildControl__control21(navigationMenu.StaticHoverStyle)
        Return navigationMenu
    End Function

    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim navigationMenu As Menu
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    &nbsp;" & vbCrLf & "    "))
        navigationMenu = __BuildControlMainMenu()
        parser.AddParsedSubObject(navigationMenu)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_badkeylist_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Untitled Page"
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return 482600639
    End Function

    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
