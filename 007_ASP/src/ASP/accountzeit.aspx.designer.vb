Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class konto_accountzeit_aspx
        Inherits Global.newaccountzeit
        Implements Global.System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Konto/accountzeit.aspx"
            If Not konto_accountzeit_aspx.__initialized Then
                konto_accountzeit_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(3) {}
                dependencies(0) = "~/Konto/accountzeit.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/Konto/accountzeit.aspx.vb"
                konto_accountzeit_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                konto_accountzeit_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function __BuildControl__control3() As ListItem
            Dim item As ListItem = New ListItem()
            item.Selected = True
            item.Text = "Server verbinden um"
            Return item
        End Function

        Private Function __BuildControl__control4() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Intervall in Minuten"
            Return item
        End Function

        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control3()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control4()
            __ctrl.Add(item2)
        End Sub

        Private Function __BuildControlCBIntervall() As RadioButtonList
            Dim ctrl As RadioButtonList = New RadioButtonList()
            CBIntervall = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBIntervall"
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ctrl.Width = New Unit(312.0R, UnitType.Pixel)
            ctrl.AutoPostBack = True
            Me.__BuildControl__control2(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControltxtConnectAt() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtConnectAt = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtConnectAt"
            ctrl.Width = New Unit(56.0R, UnitType.Pixel)
            ctrl.Text = "15:00:00"
            Return ctrl
        End Function

        Private Function __BuildControltxtMins() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtMins = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtMins"
            ctrl.Width = New Unit(56.0R, UnitType.Pixel)
            ctrl.Text = "5"
            Return ctrl
        End Function

        Private Function __BuildControlLabel3() As Label
            Dim ctrl As Label = New Label()
            Label3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label3"
            ctrl.Text = "Intervall Start:"
            Return ctrl
        End Function

        Private Function __BuildControlLabel4() As Label
            Dim ctrl As Label = New Label()
            Label4 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label4"
            ctrl.Text = "Intervall Ende:"
            Return ctrl
        End Function

        Private Function __BuildControltxtIntervallBegin() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtIntervallBegin = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtIntervallBegin"
            ctrl.Width = New Unit(56.0R, UnitType.Pixel)
            ctrl.Text = "00:00:01"
            Return ctrl
        End Function

        Private Function __BuildControltxtIntervallEnd() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtIntervallEnd = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtIntervallEnd"
            ctrl.Width = New Unit(56.0R, UnitType.Pixel)
            ctrl.Text = "23:59:00"
            Return ctrl
        End Function

        Private Function __BuildControlLabel5() As Label
            Dim ctrl As Label = New Label()
            Label5 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label5"
            ctrl.Text = "Emails holen uns zustellen:"
            Return ctrl
        End Function

        Private Function __BuildControl__control6() As ListItem
            Dim item As ListItem = New ListItem()
            item.Selected = True
            item.Text = "Täglich"
            Return item
        End Function

        Private Function __BuildControl__control7() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Wöchentlich"
            Return item
        End Function

        Private Function __BuildControl__control8() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Monatlich"
            Return item
        End Function

        Private Sub __BuildControl__control5(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control6()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control7()
            __ctrl.Add(item2)
            Dim item3 As ListItem = Me.__BuildControl__control8()
            __ctrl.Add(item3)
        End Sub

        Private Function __BuildControlRBLTime() As RadioButtonList
            Dim ctrl As RadioButtonList = New RadioButtonList()
            RBLTime = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RBLTime"
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ctrl.AutoPostBack = True
            Me.__BuildControl__control5(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControl__control10() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Mo"
            Return item
        End Function

        Private Function __BuildControl__control11() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Di"
            Return item
        End Function

        Private Function __BuildControl__control12() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Mi"
            Return item
        End Function

        Private Function __BuildControl__control13() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Do"
            Return item
        End Function

        Private Function __BuildControl__control14() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Fr"
            Return item
        End Function

        Private Function __BuildControl__control15() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Sa"
            Return item
        End Function

        Private Function __BuildControl__control16() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "So"
            Return item
        End Function

        Private Sub __BuildControl__control9(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control10()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control11()
            __ctrl.Add(item2)
            Dim item3 As ListItem = Me.__BuildControl__control12()
            __ctrl.Add(item3)
            Dim item4 As ListItem = Me.__BuildControl__control13()
            __ctrl.Add(item4)
            Dim item5 As ListItem = Me.__BuildControl__control14()
            __ctrl.Add(item5)
            Dim item6 As ListItem = Me.__BuildControl__control15()
            __ctrl.Add(item6)
            Dim item7 As ListItem = Me.__BuildControl__control16()
            __ctrl.Add(item7)
        End Sub

        Private Function __BuildControlCBTage() As CheckBoxList
            Dim ctrl As CheckBoxList = New CheckBoxList()
            CBTage = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBTage"
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ctrl.Visible = False
            ctrl.Width = New Unit(312.0R, UnitType.Pixel)
            Me.__BuildControl__control9(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControllblMonat() As Label
            Dim ctrl As Label = New Label()
            lblMonat = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblMonat"
            ctrl.Text = "abholen am:"
            ctrl.Visible = False
            ctrl.Width = New Unit(64.0R, UnitType.Pixel)
            Return ctrl
        End Function

        Private Function __BuildControl__control18() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Januar"
            Return item
        End Function

        Private Function __BuildControl__control19() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Februar"
            Return item
        End Function

        Private Function __BuildControl__control20() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "März"
            Return item
        End Function

        Private Function __BuildControl__control21() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "April"
            Return item
        End Function

        Private Function __BuildControl__control22() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Mai"
            Return item
        End Function

        Private Function __BuildControl__control23() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Juni"
            Return item
        End Function

        Private Function __BuildControl__control24() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Juli"
            Return item
        End Function

        Private Function __BuildControl__control25() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "August"
            Return item
        End Function

        Private Function __BuildControl__control26() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "September"
            Return item
        End Function

        Private Function __BuildControl__control27() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Oktober"
            Return item
        End Function

        Private Function __BuildControl__control28() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "November"
            Return item
        End Function

        Private Function __BuildControl__control29() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Dezember"
            Return item
        End Function

        Private Sub __BuildControl__control17(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control18()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control19()
            __ctrl.Add(item2)
            Dim item3 As ListItem = Me.__BuildControl__control20()
            __ctrl.Add(item3)
            Dim item4 As ListItem = Me.__BuildControl__control21()
            __ctrl.Add(item4)
            Dim item5 As ListItem = Me.__BuildControl__control22()
            __ctrl.Add(item5)
            Dim item6 As ListItem = Me.__BuildControl__control23()
            __ctrl.Add(item6)
            Dim item7 As ListItem = Me.__BuildControl__control24()
            __ctrl.Add(item7)
            Dim item8 As ListItem = Me.__BuildControl__control25()
            __ctrl.Add(item8)
            Dim item9 As ListItem = Me.__BuildControl__control26()
            __ctrl.Add(item9)
            Dim item10 As ListItem = Me.__BuildControl__control27()
            __ctrl.Add(item10)
            Dim item11 As ListItem = Me.__BuildControl__control28()
            __ctrl.Add(item11)
            Dim item12 As ListItem = Me.__BuildControl__control29()
            __ctrl.Add(item12)
        End Sub

        Private Function __BuildControlddlMonat() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlMonat = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlMonat"
            ctrl.Visible = False
            Me.__BuildControl__control17(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControlLabel6() As Label
            Dim ctrl As Label = New Label()
            Label6 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label6"
            ctrl.Text = "Empfangsgröße & Anzahl:"
            Return ctrl
        End Function

        Private Function __BuildControlCBEmpfang() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            CBEmpfang = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBEmpfang"
            ctrl.Text = "Mails nicht empfangen über Größe KByte:"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        Private Function __BuildControltxtsize() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtsize = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtsize"
            ctrl.Width = New Unit(48.0R, UnitType.Pixel)
            ctrl.Text = "300"
            Return ctrl
        End Function

        Private Function __BuildControlLabel8() As Label
            Dim ctrl As Label = New Label()
            Label8 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label8"
            ctrl.Text = "im Zeitraum von:"
            Return ctrl
        End Function

        Private Function __BuildControlLabel9() As Label
            Dim ctrl As Label = New Label()
            Label9 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label9"
            ctrl.Text = "bis:"
            Return ctrl
        End Function

        Private Function __BuildControltxtZeit1() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtZeit1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtZeit1"
            ctrl.Width = New Unit(72.0R, UnitType.Pixel)
            ctrl.Text = "00:00:00"
            Return ctrl
        End Function

        Private Function __BuildControltxtZeit2() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtZeit2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtZeit2"
            ctrl.Width = New Unit(80.0R, UnitType.Pixel)
            ctrl.Text = "00:00:00"
            Return ctrl
        End Function

        Private Function __BuildControlLabel10() As Label
            Dim ctrl As Label = New Label()
            Label10 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label10"
            ctrl.Text = "Maximale Anzahl von Mails die pro Verbindung abgeholt werden sollen:"
            Return ctrl
        End Function

        Private Function __BuildControltxtmailnumber() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtmailnumber = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtmailnumber"
            ctrl.Width = New Unit(40.0R, UnitType.Pixel)
            ctrl.Text = "500"
            Return ctrl
        End Function

        Private Function __BuildControlbtnSave() As Button
            Dim ctrl As Button = New Button()
            btnSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSave"
            ctrl.Text = "übernehmen"
            Return ctrl
        End Function

        Private Function __BuildControllblError() As Label
            Dim ctrl As Label = New Label()
            lblError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblError"
            ctrl.ForeColor = Global.System.Drawing.Color.DarkRed
            Return ctrl
        End Function

        Private Function __BuildControlInfomessage() As Label
            Dim ctrl As Label = New Label()
            Infomessage = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Infomessage"
            ctrl.Text = "Infomessage"
            ctrl.ForeColor = Global.System.Drawing.Color.RoyalBlue
            Return ctrl
        End Function

        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 678, True))
            Dim newCBIntervall As RadioButtonList = Me.__BuildControlCBIntervall()
            parser.AddParsedSubObject(newCBIntervall)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    &nbsp;&nbsp;" & vbCrLf & "                    "))
            Dim newTxtConnectAt As TextBox = Me.__BuildControltxtConnectAt()
            parser.AddParsedSubObject(newTxtConnectAt)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
            Dim newTxtMins As TextBox = Me.__BuildControltxtMins()
            parser.AddParsedSubObject(newTxtMins)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(678, 322, True))
            Dim newLabel3 As Label = Me.__BuildControlLabel3()
            parser.AddParsedSubObject(newLabel3)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
            Dim newLabel4 As Label = Me.__BuildControlLabel4()
            parser.AddParsedSubObject(newLabel4)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1000, 294, True))
            Dim newTxtIntervallBegin As TextBox = Me.__BuildControltxtIntervallBegin()
            parser.AddParsedSubObject(newTxtIntervallBegin)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"))
            Dim newTxtIntervallEnd As TextBox = Me.__BuildControltxtIntervallEnd()
            parser.AddParsedSubObject(newTxtIntervallEnd)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1294, 390, True))
            Dim newLabel5 As Label = Me.__BuildControlLabel5()
            parser.AddParsedSubObject(newLabel5)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            Dim newRBLTime As RadioButtonList = Me.__BuildControlRBLTime()
            parser.AddParsedSubObject(newRBLTime)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim newCBTage As CheckBoxList = Me.__BuildControlCBTage()
            parser.AddParsedSubObject(newCBTage)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    &nbsp;" & vbCrLf & "                    "))
            Dim newLblMonat As Label = Me.__BuildControllblMonat()
            parser.AddParsedSubObject(newLblMonat)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;<br />" & vbCrLf & "                    &nbsp;" & vbCrLf & "                    "))
            Dim newDdlMonat As DropDownList = Me.__BuildControlddlMonat()
            parser.AddParsedSubObject(newDdlMonat)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1684, 399, True))
            Dim newLabel6 As Label = Me.__BuildControlLabel6()
            parser.AddParsedSubObject(newLabel6)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            Dim newCBEmpfang As CheckBox = Me.__BuildControlCBEmpfang()
            parser.AddParsedSubObject(newCBEmpfang)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    &nbsp;" & vbCrLf & "                    "))
            Dim newTxtsize As TextBox = Me.__BuildControltxtsize()
            parser.AddParsedSubObject(newTxtsize)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    &nbsp;" & vbCrLf & "                    "))
            Dim newLabel8 As Label = Me.__BuildControlLabel8()
            parser.AddParsedSubObject(newLabel8)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                    "))
            Dim newLabel9 As Label = Me.__BuildControlLabel9()
            parser.AddParsedSubObject(newLabel9)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    &nbsp;" & vbCrLf & "                    "))
            Dim newTxtZeit1 As TextBox = Me.__BuildControltxtZeit1()
            parser.AddParsedSubObject(newTxtZeit1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
            Dim newTxtZeit2 As TextBox = Me.__BuildControltxtZeit2()
            parser.AddParsedSubObject(newTxtZeit2)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2083, 341, True))
            Dim newLabel10 As Label = Me.__BuildControlLabel10()
            parser.AddParsedSubObject(newLabel10)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    &nbsp;" & vbCrLf & "                    "))
            Dim newTxtmailnumber As TextBox = Me.__BuildControltxtmailnumber()
            parser.AddParsedSubObject(newTxtmailnumber)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2424, 375, True))
            Dim newBtnSave As Button = Me.__BuildControlbtnSave()
            parser.AddParsedSubObject(newBtnSave)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""4"" style=""width: 564px; height: 15px; text-align: left"">" & vbCrLf & "                    "))
            Dim newLblError As Label = Me.__BuildControllblError()
            parser.AddParsedSubObject(newLblError)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        <br />" & vbCrLf & "    </div>" & vbCrLf & "       <div>" & vbCrLf & "           &nbsp;</div>" & vbCrLf & "    </fieldset>" & vbCrLf))
            Dim newInfomessage As Label = Me.__BuildControlInfomessage()
            parser.AddParsedSubObject(newInfomessage)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf))
        End Sub

        Private Sub __BuildControl__control30(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control31(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control32(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control33(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control34(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        Private Sub __BuildControl__control35(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        Private Sub __BuildControl__control36(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        Private Function __BuildControlMainMenu() As Global.System.Web.UI.WebControls.Menu
            Dim ctrl As Global.System.Web.UI.WebControls.Menu = New Global.System.Web.UI.WebControls.Menu()
            MainMenu = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainMenu"
            ctrl.DynamicEnableDefaultPopOutImage = False
            ctrl.MaximumDynamicDisplayLevels = 2
            ctrl.Orientation = Orientation.Horizontal
            ctrl.StaticEnableDefaultPopOutImage = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "z-index: 100; left: 216px; position: absolute; top: 40px")
            Me.__BuildControl__control30(ctrl.StaticMenuStyle)
            Me.__BuildControl__control31(ctrl.StaticMenuItemStyle)
            Me.__BuildControl__control32(ctrl.DynamicHoverStyle)
            Me.__BuildControl__control33(ctrl.DynamicMenuStyle)
            Me.__BuildControl__control34(ctrl.StaticSelectedStyle)
            Me.__BuildControl__control35(ctrl.DynamicMenuItemStyle)
            Me.__BuildControl__control36(ctrl.StaticHoverStyle)
            Return ctrl
        End Function

        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim newMainMenu As Global.System.Web.UI.WebControls.Menu = Me.__BuildControlMainMenu()
            parser.AddParsedSubObject(newMainMenu)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        Private Sub __BuildControlTree(ByVal __ctrl As konto_accountzeit_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Zeitplanung"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(konto_accountzeit_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(konto_accountzeit_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return 1716916418
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
