Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <Global.System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class smtpout_relay_aspx
        Inherits Global.Relay
        Implements Global.System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/SMTPOUT/Relay.aspx"
            If Not smtpout_relay_aspx.__initialized Then
                smtpout_relay_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(3) As String
                dependencies(0) = "~/SMTPOUT/Relay.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SMTPOUT/Relay.aspx.vb"
                smtpout_relay_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                smtpout_relay_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function __BuildControlLabel1() As Label
            Dim __ctrl As Label = New Label()
            Me.Label1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label1"
            __ctrl.Text = "Wählen Sie welcher Computer über den virtuellen Server relayen darf:"
            Return __ctrl
        End Function

        Private Function __BuildControl__control3() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "Only the list below"
            Return __ctrl
        End Function

        Private Function __BuildControl__control4() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Text = "All except the list below"
            Return __ctrl
        End Function

        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            Dim __ctrl1 As ListItem = Me.__BuildControl__control3()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control4()
            __ctrl.Add(__ctrl2)
        End Sub

        Private Function __BuildControlcblRelay() As CheckBoxList
            Dim __ctrl As CheckBoxList = New CheckBoxList()
            Me.cblRelay = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "cblRelay"
            __ctrl.RepeatDirection = RepeatDirection.Horizontal
            __ctrl.Width = New Unit(288.0R, UnitType.Pixel)
            Me.__BuildControl__control2(__ctrl.Items)
            Return __ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim __ctrl As Label = New Label()
            Me.Label2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label2"
            __ctrl.Text = "Computers:"
            Return __ctrl
        End Function

        Private Function __BuildControllbIps() As ListBox
            Dim __ctrl As ListBox = New ListBox()
            Me.lbIps = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lbIps"
            __ctrl.Height = New Unit(240.0R, UnitType.Pixel)
            __ctrl.Width = New Unit(192.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        Private Function __BuildControlrbOneCPU() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.rbOneCPU = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "rbOneCPU"
            __ctrl.Text = "Ein Computer:"
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        Private Function __BuildControltxtIP() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            Me.txtIP = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtIP"
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        Private Function __BuildControlbtnDNS() As Button
            Dim __ctrl As Button = New Button()
            Me.btnDNS = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnDNS"
            __ctrl.Text = "DNS Lookup..."
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        Private Function __BuildControlrbMoreCPU() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.rbMoreCPU = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "rbMoreCPU"
            __ctrl.Text = "Mehrere Computer:"
            Return __ctrl
        End Function

        Private Function __BuildControlLabel3() As Label
            Dim __ctrl As Label = New Label()
            Me.Label3 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label3"
            __ctrl.Text = "Subnet Adresse:"
            Return __ctrl
        End Function

        Private Function __BuildControlLabel4() As Label
            Dim __ctrl As Label = New Label()
            Me.Label4 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label4"
            __ctrl.Text = "Subnet Mask:"
            Return __ctrl
        End Function

        Private Function __BuildControltxtIP2() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            Me.txtIP2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtIP2"
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        Private Function __BuildControltxtIP3() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            Me.txtIP3 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtIP3"
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        Private Function __BuildControlrbDomain() As RadioButton
            Dim __ctrl As RadioButton = New RadioButton()
            Me.rbDomain = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "rbDomain"
            __ctrl.Text = "Domäne"
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        Private Function __BuildControlLabel5() As Label
            Dim __ctrl As Label = New Label()
            Me.Label5 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label5"
            __ctrl.Text = "Name:"
            Return __ctrl
        End Function

        Private Function __BuildControltxtName() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            Me.txtName = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtName"
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        Private Function __BuildControlbtnAdd() As Button
            Dim __ctrl As Button = New Button()
            Me.btnAdd = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnAdd"
            __ctrl.Text = "hinzufügen"
            __ctrl.Enabled = False
            Return __ctrl
        End Function

        Private Function __BuildControlbtnRemove() As Button
            Dim __ctrl As Button = New Button()
            Me.btnRemove = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnRemove"
            __ctrl.Text = "löschen"
            Return __ctrl
        End Function

        Private Function __BuildControlCheckBox1() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.CheckBox1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "CheckBox1"
            __ctrl.Text = "Erlaube allen Computern, welche sich erfolgreich auf den Relay angemeldet haben trotzdem Zugriff"
            Return __ctrl
        End Function

        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 683, True))
            Dim __ctrl1 As Label = Me.__BuildControlLabel1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            Dim __ctrl2 As CheckBoxList = Me.__BuildControlcblRelay()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td rowspan=""3"" style=""vertical-align: top; width: 290px"">" & vbCrLf & "                            "))
            Dim __ctrl3 As Label = Me.__BuildControlLabel2()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            &nbsp;" & vbCrLf & "                            "))
            Dim __ctrl4 As ListBox = Me.__BuildControllbIps()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td colspan=""2"" rowspan=""2"" style=""height: 43px"">" & vbCrLf & "                            "))
            Dim __ctrl5 As RadioButton = Me.__BuildControlrbOneCPU()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp;<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim __ctrl6 As TextBox = Me.__BuildControltxtIP()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim __ctrl7 As Button = Me.__BuildControlbtnDNS()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            Dim __ctrl8 As RadioButton = Me.__BuildControlrbMoreCPU()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim __ctrl9 As Label = Me.__BuildControlLabel3()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(683, 319, True))
            Dim __ctrl10 As Label = Me.__BuildControlLabel4()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim __ctrl11 As TextBox = Me.__BuildControltxtIP2()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim __ctrl12 As TextBox = Me.__BuildControltxtIP3()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            Dim __ctrl13 As RadioButton = Me.__BuildControlrbDomain()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim __ctrl14 As Label = Me.__BuildControlLabel5()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim __ctrl15 As TextBox = Me.__BuildControltxtName()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td colspan=""2"" rowspan=""1"" style=""text-align: center"">" & vbCrLf & "                            "))
            Dim __ctrl16 As Button = Me.__BuildControlbtnAdd()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                            "))
            Dim __ctrl17 As Button = Me.__BuildControlbtnRemove()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td colspan=""3"" rowspan=""1"" style=""text-align: left"">" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            Dim __ctrl18 As CheckBox = Me.__BuildControlCheckBox1()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "            </div>" & vbCrLf & "            </fieldset>" & vbCrLf & "            </div>" & vbCrLf))
        End Sub

        Private Sub __BuildControl__control5(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control6(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control7(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control8(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control9(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        Private Sub __BuildControl__control10(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        Private Function __BuildControl__control12() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/smtpout.aspx"
            __ctrl.Text = "Proxy"
            __ctrl.Value = "Proxy"
            Return __ctrl
        End Function

        Private Function __BuildControl__control13() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Filter.aspx"
            __ctrl.Text = "Filter"
            __ctrl.Value = "Filter"
            Return __ctrl
        End Function

        Private Function __BuildControl__control14() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Whitelist.aspx"
            __ctrl.Text = "Whitelist"
            __ctrl.Value = "Whitelist"
            Return __ctrl
        End Function

        Private Function __BuildControl__control15() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Blacklist.aspx"
            __ctrl.Text = "Blacklist"
            __ctrl.Value = "Blacklist"
            Return __ctrl
        End Function

        Private Function __BuildControl__control16() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Sperrwoerter.aspx"
            __ctrl.Text = "Sperrwörter"
            __ctrl.Value = "Sperrwörter"
            Return __ctrl
        End Function

        Private Function __BuildControl__control17() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Members.aspx"
            __ctrl.Text = "Mitglieder"
            __ctrl.Value = "Mitglieder"
            Return __ctrl
        End Function

        Private Function __BuildControl__control18() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Relay.aspx"
            __ctrl.Selected = True
            __ctrl.Text = "Relay"
            __ctrl.Value = "Relay"
            Return __ctrl
        End Function

        Private Function __BuildControl__control19() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Uebermittlung.aspx"
            __ctrl.Text = "Übermittlung"
            __ctrl.Value = "Übermittlung"
            Return __ctrl
        End Function

        Private Function __BuildControl__control20() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/DNSCache.aspx"
            __ctrl.Text = "DNS Cache"
            __ctrl.Value = "DNS Cache"
            Return __ctrl
        End Function

        Private Sub __BuildControl__control11(ByVal __ctrl As MenuItemCollection)
            Dim __ctrl1 As MenuItem = Me.__BuildControl__control12()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As MenuItem = Me.__BuildControl__control13()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As MenuItem = Me.__BuildControl__control14()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As MenuItem = Me.__BuildControl__control15()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As MenuItem = Me.__BuildControl__control16()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As MenuItem = Me.__BuildControl__control17()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As MenuItem = Me.__BuildControl__control18()
            __ctrl.Add(__ctrl7)
            Dim __ctrl8 As MenuItem = Me.__BuildControl__control19()
            __ctrl.Add(__ctrl8)
            Dim __ctrl9 As MenuItem = Me.__BuildControl__control20()
            __ctrl.Add(__ctrl9)
        End Sub

        Private Sub __BuildControl__control21(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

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
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            Me.__BuildControl__control5(__ctrl.StaticMenuStyle)
            Me.__BuildControl__control6(__ctrl.StaticMenuItemStyle)
            Me.__BuildControl__control7(__ctrl.DynamicHoverStyle)
            Me.__BuildControl__control8(__ctrl.DynamicMenuStyle)
            Me.__BuildControl__control9(__ctrl.StaticSelectedStyle)
            Me.__BuildControl__control10(__ctrl.DynamicMenuItemStyle)
            Me.__BuildControl__control11(__ctrl.Items)
            Me.__BuildControl__control21(__ctrl.StaticHoverStyle)
            Return __ctrl
        End Function

        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim __ctrl1 As Menu = Me.__BuildControlMainMenu()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        Private Sub __BuildControlTree(ByVal __ctrl As smtpout_relay_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Relay Restrictions"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(smtpout_relay_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(smtpout_relay_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return 1254794635
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace

Namespace __ASP

    Friend Class FastObjectFactory_app_web_relay_aspx_7c9da0c

        Private Sub New()
            MyBase.New()
        End Sub

        Public Shared Function Create_ASP_smtpout_relay_aspx() As Object
            Return New Global.ASP.smtpout_relay_aspx()
        End Function
    End Class
End Namespace
