Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class smtpin_relay_aspx
        Inherits Global.Relay
        Implements System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/SMTPIN/Relay.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(3) As String
                dependencies(0) = "~/SMTPIN/Relay.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SMTPIN/Relay.aspx.vb"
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
            Dim onlyListItem As ListItem = Me.__BuildControl__control3()
            __ctrl.Add(onlyListItem)
            Dim allExceptItem As ListItem = Me.__BuildControl__control4()
            __ctrl.Add(allExceptItem)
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
            __ctrl.Enabled = False
            __ctrl.Text = "Ein Computer:"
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
            __ctrl.Enabled = False
            __ctrl.Text = "DNS Lookup..."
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
            __ctrl.Enabled = False
            __ctrl.Text = "Domäne"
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
            __ctrl.Enabled = False
            __ctrl.Text = "hinzufügen"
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
            Dim builtLabel1, builtLabel4 As Label
            Dim builtTxtIP2, builtTxtIP3 As TextBox
            Dim builtRbDomain As RadioButton
            Dim builtLabel5 As Label
            Dim builtTxtName As TextBox
            Dim builtBtnAdd, builtBtnRemove As Button
            Dim builtCheckBox1 As CheckBox
            Dim builtCblRelay As CheckBoxList
            Dim builtLabel2 As Label
            Dim builtLbIps As ListBox
            Dim builtRbOneCPU As RadioButton
            Dim builtTxtIP As TextBox
            Dim builtBtnDNS As Button
            Dim builtRbMoreCPU As RadioButton
            Dim builtLabel3 As Label
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 682, True))
            builtLabel1 = Me.__BuildControlLabel1()
            __parser.AddParsedSubObject(builtLabel1)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            builtCblRelay = Me.__BuildControlcblRelay()
            __parser.AddParsedSubObject(builtCblRelay)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td rowspan=""3"" style=""vertical-align: top; width: 290px"">" & vbCrLf & "                            "))
            builtLabel2 = Me.__BuildControlLabel2()
            __parser.AddParsedSubObject(builtLabel2)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            &nbsp;" & vbCrLf & "                            "))
            builtLbIps = Me.__BuildControllbIps()
            __parser.AddParsedSubObject(builtLbIps)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td colspan=""2"" rowspan=""2"" style=""height: 43px"">" & vbCrLf & "                            "))
            builtRbOneCPU = Me.__BuildControlrbOneCPU()
            __parser.AddParsedSubObject(builtRbOneCPU)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp;<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            builtTxtIP = Me.__BuildControltxtIP()
            __parser.AddParsedSubObject(builtTxtIP)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            builtBtnDNS = Me.__BuildControlbtnDNS()
            __parser.AddParsedSubObject(builtBtnDNS)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            builtRbMoreCPU = Me.__BuildControlrbMoreCPU()
            __parser.AddParsedSubObject(builtRbMoreCPU)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            builtLabel3 = Me.__BuildControlLabel3()
            __parser.AddParsedSubObject(builtLabel3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(682, 319, True))
            builtLabel4 = Me.__BuildControlLabel4()
            __parser.AddParsedSubObject(builtLabel4)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            builtTxtIP2 = Me.__BuildControltxtIP2()
            __parser.AddParsedSubObject(builtTxtIP2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            builtTxtIP3 = Me.__BuildControltxtIP3()
            __parser.AddParsedSubObject(builtTxtIP3)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            builtRbDomain = Me.__BuildControlrbDomain()
            __parser.AddParsedSubObject(builtRbDomain)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            builtLabel5 = Me.__BuildControlLabel5()
            __parser.AddParsedSubObject(builtLabel5)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            builtTxtName = Me.__BuildControltxtName()
            __parser.AddParsedSubObject(builtTxtName)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td colspan=""2"" rowspan=""1"" style=""text-align: center"">" & vbCrLf & "                            "))
            builtBtnAdd = Me.__BuildControlbtnAdd()
            __parser.AddParsedSubObject(builtBtnAdd)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                            "))
            builtBtnRemove = Me.__BuildControlbtnRemove()
            __parser.AddParsedSubObject(builtBtnRemove)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td colspan=""3"" rowspan=""1"" style=""text-align: left"">" & vbCrLf & "                            <br />" & vbCrLf & "                            "))
            builtCheckBox1 = Me.__BuildControlCheckBox1()
            __parser.AddParsedSubObject(builtCheckBox1)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "            </div>" & vbCrLf & "            </fieldset>" & vbCrLf & "            </div>" & vbCrLf))
        End Sub

        Private Function __BuildControlLinkButton1() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            Me.LinkButton1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton1"
            __ctrl.Font.Bold = True
            __ctrl.ForeColor = System.Drawing.Color.White
            __ctrl.PostBackUrl = "~/SMTPIN/proxy.aspx"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Proxyeigenschaften"))
            Return __ctrl
        End Function

        Private Function __BuildControlLinkButton2() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            Me.LinkButton2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton2"
            __ctrl.Font.Bold = True
            __ctrl.ForeColor = System.Drawing.Color.White
            __ctrl.PostBackUrl = "~/SMTPIN/filter.aspx"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Filtereigenschaften"))
            Return __ctrl
        End Function

        Private Function __BuildControlLinkButton3() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            Me.LinkButton3 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton3"
            __ctrl.Font.Bold = True
            __ctrl.ForeColor = System.Drawing.Color.White
            __ctrl.PostBackUrl = "~/SMTPIN/Whitelist.aspx"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Whitelist"))
            Return __ctrl
        End Function

        Private Function __BuildControlLinkButton4() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            Me.LinkButton4 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton4"
            __ctrl.Font.Bold = True
            __ctrl.ForeColor = System.Drawing.Color.White
            __ctrl.PostBackUrl = "~/SMTPIN/Blacklist.aspx"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Blacklist"))
            Return __ctrl
        End Function

        Private Function __BuildControlLinkButton5() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            Me.LinkButton5 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton5"
            __ctrl.Font.Bold = True
            __ctrl.ForeColor = System.Drawing.Color.White
            __ctrl.PostBackUrl = "~/SMTPIN/Members.aspx"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Mitglieder"))
            Return __ctrl
        End Function

        Private Function __BuildControlLinkButton6() As LinkButton
            Dim __ctrl As LinkButton = New LinkButton()
            Me.LinkButton6 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton6"
            __ctrl.Font.Bold = True
            __ctrl.ForeColor = System.Drawing.Color.FromArgb(57, 110, 170)
            __ctrl.PostBackUrl = "~/SMTPIN/Relay.aspx"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Relay"))
            Return __ctrl
        End Function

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
            __ctrl.NavigateUrl = "~/SMTPIN/smtpin.aspx"
            __ctrl.Text = "Allgemein"
            __ctrl.Value = "Allgemein"
            Return __ctrl
        End Function

        Private Function __BuildControl__control13() As MenuItem
            Dim __ctrl As MenuItem = New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPIN/Proxy.aspx"
            __ctrl.Selected = True
            __ctrl.Text = "Proxy und Filter"
            __ctrl.Value = "Zeitplanung"
            Return __ctrl
        End Function

        Private Sub __BuildControl__control11(ByVal __ctrl As MenuItemCollection)
            Dim generalItem As MenuItem = Me.__BuildControl__control12()
            __ctrl.Add(generalItem)
            Dim proxyItem As MenuItem = Me.__BuildControl__control13()
            __ctrl.Add(proxyItem)
        End Sub

        Private Sub __BuildControl__control14(ByVal __ctrl As Style)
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
            Me.__BuildControl__control14(__ctrl.StaticHoverStyle)
            Return __ctrl
        End Function

        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim builtLink1, builtLink2, builtLink3, builtLink4, builtLink5, builtLink6 As LinkButton
            Dim builtMainMenu As Menu
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <table style=""z-index: 102; left: 248px; width: 576px; position: absolute; top: 64px;" & vbCrLf & "        border-collapse: collapse; height: 1px"">" & vbCrLf & "        <tr>" & vbCrLf & "            <td colspan=""8"" rowspan=""3"" style=""width: 574px; height: 15px"">" & vbCrLf & "                "))
            builtLink1 = Me.__BuildControlLinkButton1()
            __parser.AddParsedSubObject(builtLink1)
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            builtLink2 = Me.__BuildControlLinkButton2()
            __parser.AddParsedSubObject(builtLink2)
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            builtLink3 = Me.__BuildControlLinkButton3()
            __parser.AddParsedSubObject(builtLink3)
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            builtLink4 = Me.__BuildControlLinkButton4()
            __parser.AddParsedSubObject(builtLink4)
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
            builtLink5 = Me.__BuildControlLinkButton5()
            __parser.AddParsedSubObject(builtLink5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            builtLink6 = Me.__BuildControlLinkButton6()
            __parser.AddParsedSubObject(builtLink6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "    </table>" & vbCrLf & "    "))
            builtMainMenu = Me.__BuildControlMainMenu()
            __parser.AddParsedSubObject(builtMainMenu)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        Private Sub __BuildControlTree(ByVal __ctrl As smtpin_relay_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Relay Restrictions"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return -477541737
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
