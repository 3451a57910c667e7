' Builds the SMTP settings page as a control tree. The constructor loads shared resources once for
' the type. FrameworkInitialize points the page at its string resource and calls
' __BuildControlTree, which sets the master page and registers two content templates. When the
' master page instantiates them, __BuildControlContent1 assembles the settings form and
' __BuildControlContent2 places the navigation menu. Each single-control builder creates one
' control or item, stores it in the matching page field and returns it, so the order in which the
' content builders add them is the order they render.
Imports cInbound
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports System.Web
Imports System.Web.SessionState
Namespace ASP
''' <summary>
''' The control fields assigned below (Label1, txtSmtp, CBAuth and the rest) are not declared in
''' this class, so they come from the smtptarget base, and code there works with the controls built
''' here.
''' </summary>
<Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class smtpin_smtpin_aspx
    Inherits Global.smtptarget
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' The three shared fields are filled by the first constructed instance and reused by every
    ''' later one, so the resource read and the dependency list happen once per type.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/SMTPIN/smtpin.aspx"
        If Not smtpin_smtpin_aspx.__initialized Then
            smtpin_smtpin_aspx.__stringResource = Me.ReadStringResource()
            ' dependencies(3) holds four entries, indexes 0 to 3: the markup, the master page and
            ' both code files, whose changes the page is tied to.
            Dim dependencies(3) As String
            dependencies(0) = "~/SMTPIN/smtpin.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/SMTPIN/smtpin.aspx.vb"
            smtpin_smtpin_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            smtpin_smtpin_aspx.__initialized = True
        End If
        ' ScriptTimeout is in seconds, so 30,000,000 is about 347 days (30,000,000 / 86,400 ≈
        ' 347.2), in effect no limit; it is set on every construction, not only the first.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' False turns off wiring of handlers such as Page_Load by method name, so event handlers for
    ''' this page need explicit Handles clauses to run.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The field is assigned before any property so it always points at this instance;
    ''' ApplyStyleSheetSkin runs before ID and Text are set, so the values set here win over a theme
    ''' skin.
    ''' </summary>
    Private Function __BuildControlLabel1() As Label
        Dim ctrl As New Label()
        Me.Label1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "SMTP Server:"
        Return ctrl
    End Function

    Private Function __BuildControlLabel2() As Label
        Dim ctrl As New Label()
        Me.Label2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        ctrl.Text = "Port:"
        Return ctrl
    End Function

    ''' <summary>
    ''' No Text is set, so the box starts empty on the first request; on postbacks it carries the
    ''' posted value.
    ''' </summary>
    Private Function __BuildControltxtSmtp() As TextBox
        Dim ctrl As New TextBox()
        Me.txtSmtp = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtSmtp"
        Return ctrl
    End Function

    Private Function __BuildControltxtPort() As TextBox
        Dim ctrl As New TextBox()
        Me.txtPort = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtPort"
        Return ctrl
    End Function

    Private Function __BuildControlLabel3() As Label
        Dim ctrl As New Label()
        Me.Label3 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label3"
        ctrl.Text = "Postmaster:"
        Return ctrl
    End Function

    Private Function __BuildControltxtMaster() As TextBox
        Dim ctrl As New TextBox()
        Me.txtMaster = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtMaster"
        Return ctrl
    End Function

    ''' <summary>
    ''' Only Text is set, so the item's Value falls back to its Text and code reading the selected
    ''' value gets this text.
    ''' </summary>
    Private Function __BuildControl__control3() As ListItem
        Dim item As New ListItem()
        item.Text = "SSL verwenden"
        Return item
    End Function

    Private Function __BuildControl__control4() As ListItem
        Dim item As New ListItem()
        item.Text = "Unzustellbarkeitsberichte versenden"
        Return item
    End Function

    ''' <summary>
    ''' Items are added in order, so index 0 is the SSL option and index 1 the report option; code
    ''' that reads Items by index depends on this order.
    ''' </summary>
    Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
        Dim sslItem As ListItem = Me.__BuildControl__control3()
        __ctrl.Add(sslItem)
        Dim reportItem As ListItem = Me.__BuildControl__control4()
        __ctrl.Add(reportItem)
    End Sub

    ''' <summary>
    ''' Horizontal repeat puts both options side by side within the fixed 344-pixel width.
    ''' </summary>
    Private Function __BuildControlCblOptions() As CheckBoxList
        Dim ctrl As New CheckBoxList()
        Me.CblOptions = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CblOptions"
        ctrl.RepeatDirection = RepeatDirection.Horizontal
        ctrl.Width = New Unit(344.0R, UnitType.Pixel)
        Me.__BuildControl__control2(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControlLabel4() As Label
        Dim ctrl As New Label()
        Me.Label4 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label4"
        ctrl.Text = "Benutzer:"
        Return ctrl
    End Function

    Private Function __BuildControltxtBenutzer() As TextBox
        Dim ctrl As New TextBox()
        Me.txtBenutzer = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtBenutzer"
        Return ctrl
    End Function

    Private Function __BuildControlCBAuth() As CheckBox
        Dim ctrl As New CheckBox()
        Me.CBAuth = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CBAuth"
        ' AutoPostBack posts the form as soon as the box is toggled, so the server can react
        ' before the save button is used.
        ctrl.AutoPostBack = True
        ctrl.Text = "SMTP Authentifizierung aktivieren"
        Return ctrl
    End Function

    Private Function __BuildControlLabel5() As Label
        Dim ctrl As New Label()
        Me.Label5 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label5"
        ctrl.Text = "Passwort:"
        Return ctrl
    End Function

    Private Function __BuildControltxtPass() As TextBox
        Dim ctrl As New TextBox()
        Me.txtPass = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtPass"
        Return ctrl
    End Function

    Private Function __BuildControl__control6() As ListItem
        Dim item As New ListItem()
        item.Text = "NoLogin"
        Return item
    End Function

    Private Function __BuildControl__control7() As ListItem
        Dim item As New ListItem()
        item.Text = "CramMD5"
        Return item
    End Function

    Private Function __BuildControl__control8() As ListItem
        Dim item As New ListItem()
        item.Text = "AuthLogin"
        Return item
    End Function

    Private Function __BuildControl__control9() As ListItem
        Dim item As New ListItem()
        item.Text = "LoginPlain"
        Return item
    End Function

    Private Function __BuildControl__control10() As ListItem
        Dim item As New ListItem()
        item.Text = "NTLM"
        Return item
    End Function

    ''' <summary>
    ''' Five methods are added in order from index 0 to 4; with no explicit selection the dropdown
    ''' shows index 0, NoLogin, so that is what an unchanged form posts.
    ''' </summary>
    Private Sub __BuildControl__control5(ByVal __ctrl As ListItemCollection)
        Dim noLoginItem As ListItem = Me.__BuildControl__control6()
        __ctrl.Add(noLoginItem)
        Dim cramMd5Item As ListItem = Me.__BuildControl__control7()
        __ctrl.Add(cramMd5Item)
        Dim authLoginItem As ListItem = Me.__BuildControl__control8()
        __ctrl.Add(authLoginItem)
        Dim loginPlainItem As ListItem = Me.__BuildControl__control9()
        __ctrl.Add(loginPlainItem)
        Dim ntlmItem As ListItem = Me.__BuildControl__control10()
        __ctrl.Add(ntlmItem)
    End Sub

    Private Function __BuildControlddlMethod() As DropDownList
        Dim ctrl As New DropDownList()
        Me.ddlMethod = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlMethod"
        Me.__BuildControl__control5(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControlbtnSave() As Button
        Dim ctrl As New Button()
        Me.btnSave = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnSave"
        ctrl.Text = "übernehmen"
        Return ctrl
    End Function

    ''' <summary>
    ''' DarkRed text with no initial Text, so the label renders nothing until an error message is
    ''' assigned.
    ''' </summary>
    Private Function __BuildControllblerror() As Label
        Dim ctrl As New Label()
        Me.lblerror = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblerror"
        ctrl.ForeColor = Color.DarkRed
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills ContentPlaceHolder1: each AddParsedSubObject call appends a child to the placeholder,
    ''' so literal markup and controls render exactly in the order added here.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The two numbers are an offset and a length into the string resource loaded in the
        ' constructor; the literal is cut from it rather than stored inline, and True marks that
        ' text as ASCII only.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8673, 621, True))
        Dim label1Control As Label = Me.__BuildControlLabel1()
        parser.AddParsedSubObject(label1Control)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "        "))
        Dim label2Control As Label = Me.__BuildControlLabel2()
        parser.AddParsedSubObject(label2Control)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        "))
        Dim smtpBox As TextBox = Me.__BuildControltxtSmtp()
        parser.AddParsedSubObject(smtpBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;&nbsp; &nbsp;" & vbCrLf & "        "))
        Dim portBox As TextBox = Me.__BuildControltxtPort()
        parser.AddParsedSubObject(portBox)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        "))
        Dim label3Control As Label = Me.__BuildControlLabel3()
        parser.AddParsedSubObject(label3Control)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        "))
        Dim masterBox As TextBox = Me.__BuildControltxtMaster()
        parser.AddParsedSubObject(masterBox)
        ' The two horizontal rules emitted here and further down split the form into server
        ' settings, options, and authentication sections.
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        <hr id=""HR1"" size=""1"" style=""width: 100%; height: 1px"" width=""500"" language=""javascript"" onclick=""return HR1_onclick()"" />" & vbCrLf & "        &nbsp;<br />" & vbCrLf & "        "))
        Dim optionsList As CheckBoxList = Me.__BuildControlCblOptions()
        parser.AddParsedSubObject(optionsList)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        <hr id=""Hr2"" size=""1"" style=""width: 100%; height: 1px"" width=""500"" language=""javascript"" onclick=""return HR1_onclick()"" />" & vbCrLf & "        &nbsp;<br />" & vbCrLf & "        "))
        Dim label4Control As Label = Me.__BuildControlLabel4()
        parser.AddParsedSubObject(label4Control)
        ' Same mechanism as the first resource literal, with its own offset and length; the three
        ' slices must match the resource the pointer was set to in FrameworkInitialize.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9294, 263, True))
        Dim userBox As TextBox = Me.__BuildControltxtBenutzer()
        parser.AddParsedSubObject(userBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "        "))
        Dim authCheck As CheckBox = Me.__BuildControlCBAuth()
        parser.AddParsedSubObject(authCheck)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        "))
        Dim label5Control As Label = Me.__BuildControlLabel5()
        parser.AddParsedSubObject(label5Control)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        "))
        Dim passBox As TextBox = Me.__BuildControltxtPass()
        parser.AddParsedSubObject(passBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "        "))
        Dim methodList As DropDownList = Me.__BuildControlddlMethod()
        parser.AddParsedSubObject(methodList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9557, 867, True))
        Dim saveButton As Button = Me.__BuildControlbtnSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        &nbsp;"))
        Dim errorLabel As Label = Me.__BuildControllblerror()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Style helpers below only assign CSS class names; MainMenu passes each one the style object
    ''' it should change.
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
        ' Strikeout is set explicitly to False so popup items never show struck-through text,
        ' whatever the class supplies.
        __ctrl.Font.Strikeout = False
    End Sub

    ''' <summary>
    ''' Selected marks this entry as the current page, so StaticSelectedStyle applies to it.
    ''' </summary>
    Private Function __BuildControl__control18() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SMTPIN/smtpin.aspx"
        item.Selected = True
        item.Text = "Allgemein"
        item.Value = "Allgemein"
        Return item
    End Function

    Private Function __BuildControl__control19() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SMTPIN/Proxy.aspx"
        item.Text = "Proxy und Filter"
        item.Value = "Zeitplanung"
        Return item
    End Function

    Private Sub __BuildControl__control17(ByVal __ctrl As MenuItemCollection)
        Dim generalItem As MenuItem = Me.__BuildControl__control18()
        __ctrl.Add(generalItem)
        Dim proxyItem As MenuItem = Me.__BuildControl__control19()
        __ctrl.Add(proxyItem)
    End Sub

    Private Sub __BuildControl__control20(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuItemHover"
    End Sub

    ''' <summary>
    ''' Builds the horizontal navigation menu: default pop-out arrows are off, two dynamic levels
    ''' are allowed, and the style helpers and items are attached to the menu's own style and item
    ''' collections.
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
        ' IAttributeAccessor writes a raw style attribute, placing the menu absolutely at left
        ' 216px and top 40px with z-index 100 so it sits above the surrounding layout.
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
    ''' Fills ContentPlaceHolder2 with only the menu, padded by literal whitespace.
    ''' </summary>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    &nbsp;" & vbCrLf & "    "))
        Dim menuControl As Menu = Me.__BuildControlMainMenu()
        parser.AddParsedSubObject(menuControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' MasterPageFile can only be assigned before PreInit ends, and this runs from
    ''' FrameworkInitialize, which comes earlier, so the assignment is accepted.
    ''' </summary>
    Private Sub __BuildControlTree(ByVal __ctrl As smtpin_smtpin_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "SMTP Einstellungen"
        Me.InitializeCulture()
        ' Templates are keyed by placeholder ID; ASP.NET raises an error if the master page has no
        ' ContentPlaceHolder with that ID, so these names must match the master markup.
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        ' Only whitespace literals go directly under the page, because a page with a master may
        ' hold only content templates as its markup.
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' The order matters: the string resource pointer is set before the tree is built because the
    ''' content builders read resource-based literals from it, and dependencies are added
    ''' afterwards.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(smtpin_smtpin_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(smtpin_smtpin_aspx.__fileDependencies)
        ' ValidateInput turns on request validation, so later reads of form, query string or
        ' cookie values with markup-like content raise HttpRequestValidationException.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed value for this page type; ASP.NET uses it in view-state validation, so it
    ''' must stay the same across requests.
    ''' </summary>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -711648582
    End Function

    ''' <summary>
    ''' Declared because the class implements IHttpHandler directly; it only forwards to the base
    ''' page pipeline.
    ''' </summary>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
