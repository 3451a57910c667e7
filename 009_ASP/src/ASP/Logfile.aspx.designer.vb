Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class einstellungen_logfile_aspx
    Inherits Global.Logfile

    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Einstellungen/Logfile.aspx"
        If Not __initialized Then
            Dim dependencies As String() = New String(3) {}
            dependencies(0) = "~/Einstellungen/Logfile.aspx"
            dependencies(1) = "~/Einstellungen/Logfile.aspx.vb"
            dependencies(2) = "~/MasterPage.master"
            dependencies(3) = "~/MasterPage.master.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Server.ScriptTimeout = 30000000
    End Sub

    Private Sub __BuildControlContent1(ByVal ctrl As Control)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    Private Function __BuildControltxtLog() As TextBox
        Dim textBox As New TextBox()
        txtLog = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "txtLog"
        textBox.Height = New Unit(696.0R, UnitType.Pixel)
        textBox.TextMode = TextBoxMode.MultiLine
        textBox.Width = New Unit(1000.0R, UnitType.Pixel)
        Return textBox
    End Function

    Private Sub __BuildControlStaticMenuStyle(ByVal ctrl As SubMenuStyle)
        ctrl.CssClass = "menu"
    End Sub

    Private Sub __BuildControlStaticMenuItemStyle(ByVal ctrl As MenuItemStyle)
        ctrl.CssClass = "menuItem"
    End Sub

    Private Sub __BuildControlDynamicHoverStyle(ByVal ctrl As Style)
        ctrl.CssClass = "menuPopupItem"
    End Sub

    Private Sub __BuildControlDynamicMenuStyle(ByVal ctrl As SubMenuStyle)
        ctrl.CssClass = "menuPopup"
    End Sub

    Private Sub __BuildControlStaticSelectedStyle(ByVal ctrl As MenuItemStyle)
        ctrl.CssClass = "menuSelectedItem"
    End Sub

    Private Sub __BuildControlDynamicMenuItemStyle(ByVal ctrl As MenuItemStyle)
        ctrl.CssClass = "menuPopupItem"
        ctrl.Font.Strikeout = False
    End Sub

    Private Function __BuildControlAdminLogItem() As MenuItem
        Dim item As New MenuItem()
        item.Text = "Admin-Log"
        item.Value = "0"
        Return item
    End Function

    Private Function __BuildControlReceiveLogItem() As MenuItem
        Dim item As New MenuItem()
        item.Text = "Receive-Log"
        item.Value = "1"
        Return item
    End Function

    Private Function __BuildControlSendLogItem() As MenuItem
        Dim item As New MenuItem()
        item.Text = "Send-Log"
        item.Value = "2"
        Return item
    End Function

    Private Sub __BuildControlMenuItems(ByVal ctrl As MenuItemCollection)
        Dim adminItem As MenuItem = __BuildControlAdminLogItem()
        ctrl.Add(adminItem)
        Dim receiveItem As MenuItem = __BuildControlReceiveLogItem()
        ctrl.Add(receiveItem)
        Dim sendItem As MenuItem = __BuildControlSendLogItem()
        ctrl.Add(sendItem)
    End Sub

    Private Sub __BuildControlStaticHoverStyle(ByVal ctrl As Style)
        ctrl.CssClass = "menuItemHover"
    End Sub

    Private Function __BuildControlMainMenu() As Menu
        Dim menu As New Menu()
        MainMenu = menu
        menu.TemplateControl = Me
        menu.ApplyStyleSheetSkin(Me)
        menu.ID = "MainMenu"
        menu.DynamicEnableDefaultPopOutImage = False
        menu.MaximumDynamicDisplayLevels = 2
        menu.Orientation = Orientation.Horizontal
        menu.StaticEnableDefaultPopOutImage = False
        CType(menu, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
        __BuildControlStaticMenuStyle(menu.StaticMenuStyle)
        __BuildControlStaticMenuItemStyle(menu.StaticMenuItemStyle)
        __BuildControlDynamicHoverStyle(menu.DynamicHoverStyle)
        __BuildControlDynamicMenuStyle(menu.DynamicMenuStyle)
        __BuildControlStaticSelectedStyle(menu.StaticSelectedStyle)
        __BuildControlDynamicMenuItemStyle(menu.DynamicMenuItemStyle)
        __BuildControlMenuItems(menu.Items)
        __BuildControlStaticHoverStyle(menu.StaticHoverStyle)
        Return menu
    End Function

    Private Sub __BuildControlContent2(ByVal ctrl As Control)
        Dim textBox As TextBox
        Dim menu As Menu
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        textBox = __BuildControltxtLog()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        menu = __BuildControlMainMenu()
        parser.AddParsedSubObject(menu)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    Private Sub __BuildControlTree(ByVal ctrl As einstellungen_logfile_aspx)
        ctrl.MasterPageFile = "~/MasterPage.master"
        ctrl.Title = "Logfile"
        InitializeCulture()
        AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return -1683855484
    End Function

    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
