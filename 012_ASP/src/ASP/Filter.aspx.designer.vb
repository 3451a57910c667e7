Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class smtpin_filter_aspx
    Inherits Global.SMTPIN_Filter
    Implements System.Web.IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    Public Sub New()
        Me.AppRelativeVirtualPath = "~/SMTPIN/Filter.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies As String() = New String(3) {}
            dependencies(0) = "~/SMTPIN/Filter.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/SMTPIN/Filter.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    Private Function __BuildControl__control3() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label10"
        lbl.Text = "Label"
        Dim parser As IParserAccessor = lbl
        parser.AddParsedSubObject(New LiteralControl("Es konnten keine Filter gefunden werden."))
        Return lbl
    End Function

    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim lbl As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        lbl = __BuildControl__control3()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    Private Function __BuildControl__control7() As CheckBox
        Dim chk As New CheckBox()
        chk.TemplateControl = Me
        chk.ApplyStyleSheetSkin(Me)
        chk.ID = "Check"
        Return chk
    End Function

    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim chk As CheckBox
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        chk = __BuildControl__control7()
        parser.AddParsedSubObject(chk)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    Private Function __BuildControl__control5() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6), Nothing)
        Return field
    End Function

    Private Sub __BuildControl__control4(ByVal __ctrl As DataControlFieldCollection)
        Dim field As TemplateField = __BuildControl__control5()
        __ctrl.Add(field)
    End Sub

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

    Private Function __BuildControlGVPlugin() As GridView
        Dim grid As New GridView()
        GVPlugin = grid
        grid.TemplateControl = Me
        grid.ApplyStyleSheetSkin(Me)
        grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        grid.ID = "GVPlugin"
        grid.AllowSorting = True
        grid.BorderColor = System.Drawing.Color.White
        grid.BorderStyle = BorderStyle.None
        grid.BorderWidth = New Unit(0.0, UnitType.Pixel)
        grid.CellPadding = 2
        grid.PageSize = 15
        grid.Width = New Unit(100.0, UnitType.Percentage)
        grid.AllowPaging = True
        __BuildControl__control4(grid.Columns)
        __BuildControl__control8(grid.RowStyle)
        __BuildControl__control9(grid.HeaderStyle)
        __BuildControl__control10(grid.PagerStyle)
        Return grid
    End Function

    Private Function __BuildControlLabel1() As Label
        Dim lbl As New Label()
        Label1 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label1"
        lbl.Text = "Verhalten, wenn der Filter eine SPAM Mail findet:"
        Return lbl
    End Function

    Private Function __BuildControlLabel2() As Label
        Dim lbl As New Label()
        Label2 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        lbl.Text = "Verhalten, wenn der Filter keine SPAM Mail findet:"
        lbl.Width = New Unit(256.0, UnitType.Pixel)
        Return lbl
    End Function

    Private Function __BuildControl__control12() As ListItem
        Dim item As New ListItem()
        item.Text = "TESTWERT"
        Return item
    End Function

    Private Sub __BuildControl__control11(ByVal __ctrl As ListItemCollection)
        Dim item As ListItem = __BuildControl__control12()
        __ctrl.Add(item)
    End Sub

    Private Function __BuildControlddlSPAM() As DropDownList
        Dim ddl As New DropDownList()
        ddlSPAM = ddl
        ddl.TemplateControl = Me
        ddl.ApplyStyleSheetSkin(Me)
        ddl.ID = "ddlSPAM"
        __BuildControl__control11(ddl.Items)
        Return ddl
    End Function

    Private Function __BuildControl__control14() As ListItem
        Dim item As New ListItem()
        item.Text = "TESTWERT"
        Return item
    End Function

    Private Sub __BuildControl__control13(ByVal __ctrl As ListItemCollection)
        Dim item As ListItem = __BuildControl__control14()
        __ctrl.Add(item)
    End Sub

    Private Function __BuildControlddlNoSPAM() As DropDownList
        Dim ddl As New DropDownList()
        ddlNoSPAM = ddl
        ddl.TemplateControl = Me
        ddl.ApplyStyleSheetSkin(Me)
        ddl.ID = "ddlNoSPAM"
        __BuildControl__control13(ddl.Items)
        Return ddl
    End Function

    Private Function __BuildControlLabel3() As Label
        Dim lbl As New Label()
        Label3 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label3"
        lbl.Text = "Filterschwellenwert:"
        Return lbl
    End Function

    Private Function __BuildControlLabel4() As Label
        Dim lbl As New Label()
        Label4 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label4"
        lbl.Text = "Methode des lernenden Filters:"
        lbl.Width = New Unit(192.0, UnitType.Pixel)
        Return lbl
    End Function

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

    Private Sub __BuildControl__control15(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control16()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control17()
        __ctrl.Add(item2)
        Dim item3 As ListItem = __BuildControl__control18()
        __ctrl.Add(item3)
        Dim item4 As ListItem = __BuildControl__control19()
        __ctrl.Add(item4)
        Dim item5 As ListItem = __BuildControl__control20()
        __ctrl.Add(item5)
    End Sub

    Private Function __BuildControlddlSchwelle() As DropDownList
        Dim ddl As New DropDownList()
        ddlSchwelle = ddl
        ddl.TemplateControl = Me
        ddl.ApplyStyleSheetSkin(Me)
        ddl.ID = "ddlSchwelle"
        ddl.Width = New Unit(64.0, UnitType.Pixel)
        __BuildControl__control15(ddl.Items)
        Return ddl
    End Function

    Private Function __BuildControl__control22() As ListItem
        Dim item As New ListItem()
        item.Text = "Bayesian"
        Return item
    End Function

    Private Function __BuildControl__control23() As ListItem
        Dim item As New ListItem()
        item.Text = "Alternativ"
        Return item
    End Function

    Private Sub __BuildControl__control21(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control22()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control23()
        __ctrl.Add(item2)
    End Sub

    Private Function __BuildControlddlFilterMethod() As DropDownList
        Dim ddl As New DropDownList()
        ddlFilterMethod = ddl
        ddl.TemplateControl = Me
        ddl.ApplyStyleSheetSkin(Me)
        ddl.ID = "ddlFilterMethod"
        __BuildControl__control21(ddl.Items)
        Return ddl
    End Function

    Private Function __BuildControl__control25() As ListItem
        Dim item As New ListItem()
        item.Text = "Gefilterte Mails als SPAM im Betreff zustellen"
        Return item
    End Function

    Private Function __BuildControl__control26() As ListItem
        Dim item As New ListItem()
        item.Text = "Lerne automatisch von meinen Freunden"
        Return item
    End Function

    Private Function __BuildControl__control27() As ListItem
        Dim item As New ListItem()
        item.Text = "Lerne automatisch von blockierten Sendern"
        Return item
    End Function

    Private Function __BuildControl__control28() As ListItem
        Dim item As New ListItem()
        item.Text = "Lerne von wiederversendeten SPAM Mails"
        Return item
    End Function

    Private Function __BuildControl__control29() As ListItem
        Dim item As New ListItem()
        item.Text = "Ignoriere HTML-Tags (Sperrwort Filter)"
        Return item
    End Function

    Private Function __BuildControl__control30() As ListItem
        Dim item As New ListItem()
        item.Text = "Anhänge extrahieren"
        Return item
    End Function

    Private Sub __BuildControl__control24(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control25()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control26()
        __ctrl.Add(item2)
        Dim item3 As ListItem = __BuildControl__control27()
        __ctrl.Add(item3)
        Dim item4 As ListItem = __BuildControl__control28()
        __ctrl.Add(item4)
        Dim item5 As ListItem = __BuildControl__control29()
        __ctrl.Add(item5)
        Dim item6 As ListItem = __BuildControl__control30()
        __ctrl.Add(item6)
    End Sub

    Private Function __BuildControlCBLConfig() As CheckBoxList
        Dim cbl As New CheckBoxList()
        CBLConfig = cbl
        cbl.TemplateControl = Me
        cbl.ApplyStyleSheetSkin(Me)
        cbl.ID = "CBLConfig"
        cbl.Width = New Unit(296.0, UnitType.Pixel)
        __BuildControl__control24(cbl.Items)
        Return cbl
    End Function

    Private Function __BuildControlbtnSave() As Button
        Dim btn As New Button()
        btnSave = btn
        btn.TemplateControl = Me
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnSave"
        btn.Text = "übernehmen"
        Return btn
    End Function

    Private Function __BuildControllblError() As Label
        Dim lbl As New Label()
        lblError = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lblError"
        lbl.ForeColor = System.Drawing.Color.DarkRed
        Return lbl
    End Function

    Private Function __BuildControlInfomessage() As Label
        Dim lbl As New Label()
        Infomessage = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Infomessage"
        lbl.Text = "Infomessage"
        Return lbl
    End Function

    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim grid As GridView
        Dim configList As CheckBoxList
        Dim saveButton As Button
        Dim errorLabel, infoLabel, firstLabel, secondLabel As Label
        Dim spamList, noSpamList As DropDownList
        Dim thirdLabel, fourthLabel As Label
        Dim thresholdList, methodList As DropDownList
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2548, 679, True))
        grid = __BuildControlGVPlugin()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3227, 384, True))
        firstLabel = __BuildControlLabel1()
        parser.AddParsedSubObject(firstLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp;" & vbCrLf & "                    "))
        secondLabel = __BuildControlLabel2()
        parser.AddParsedSubObject(secondLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
        spamList = __BuildControlddlSPAM()
        parser.AddParsedSubObject(spamList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3611, 365, True))
        noSpamList = __BuildControlddlNoSPAM()
        parser.AddParsedSubObject(noSpamList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3976, 443, True))
        thirdLabel = __BuildControlLabel3()
        parser.AddParsedSubObject(thirdLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4419, 343, True))
        fourthLabel = __BuildControlLabel4()
        parser.AddParsedSubObject(fourthLabel)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
        thresholdList = __BuildControlddlSchwelle()
        parser.AddParsedSubObject(thresholdList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4762, 400, True))
        methodList = __BuildControlddlFilterMethod()
        parser.AddParsedSubObject(methodList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5162, 385, True))
        configList = __BuildControlCBLConfig()
        parser.AddParsedSubObject(configList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5547, 363, True))
        saveButton = __BuildControlbtnSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""width: 621px; text-align: left"">" & vbCrLf & "                    "))
        errorLabel = __BuildControllblError()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        <br />" & vbCrLf & "    </div>" & vbCrLf & "    </fieldset>" & vbCrLf & "          "))
        infoLabel = __BuildControlInfomessage()
        parser.AddParsedSubObject(infoLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf))
    End Sub

    Private Sub __BuildControl__control31(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menu"
    End Sub

    Private Sub __BuildControl__control32(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuItem"
    End Sub

    Private Sub __BuildControl__control33(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuPopupItem"
    End Sub

    Private Sub __BuildControl__control34(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menuPopup"
    End Sub

    Private Sub __BuildControl__control35(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuSelectedItem"
    End Sub

    Private Sub __BuildControl__control36(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuPopupItem"
        __ctrl.Font.Strikeout = False
    End Sub

    Private Function __BuildControl__control38() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SMTPIN/smtpin.aspx"
        item.Text = "Allgemein"
        item.Value = "Allgemein"
        Return item
    End Function

    Private Function __BuildControl__control39() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SMTPIN/Proxy.aspx"
        item.Text = "Proxy und Filter"
        item.Value = "Zeitplanung"
        item.Selected = True
        Return item
    End Function

    Private Sub __BuildControl__control37(ByVal __ctrl As MenuItemCollection)
        Dim item1 As MenuItem = __BuildControl__control38()
        __ctrl.Add(item1)
        Dim item2 As MenuItem = __BuildControl__control39()
        __ctrl.Add(item2)
    End Sub

    Private Sub __BuildControl__control40(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuItemHover"
    End Sub

    Private Function __BuildControlMainMenu() As Menu
        Dim navMenu As New Menu()
        MainMenu = navMenu
        navMenu.TemplateControl = Me
        navMenu.ApplyStyleSheetSkin(Me)
        navMenu.ID = "MainMenu"
        navMenu.DynamicEnableDefaultPopOutImage = False
        navMenu.MaximumDynamicDisplayLevels = 2
        navMenu.Orientation = Orientation.Horizontal
        navMenu.StaticEnableDefaultPopOutImage = False
        CType(navMenu, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
        __BuildControl__control31(navMenu.StaticMenuStyle)
        __BuildControl__control32(navMenu.StaticMenuItemStyle)
        __BuildControl__control33(navMenu.DynamicHoverStyle)
        __BuildControl__control34(navMenu.DynamicMenuStyle)
        __BuildControl__control35(navMenu.StaticSelectedStyle)
        __BuildControl__control36(navMenu.DynamicMenuItemStyle)
        __BuildControl__control37(navMenu.Items)
        __BuildControl__control40(navMenu.StaticHoverStyle)
        Return navMenu
    End Function

    Private Function __BuildControlLinkButton1() As LinkButton
        Dim link As New LinkButton()
        LinkButton1 = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "LinkButton1"
        link.Font.Bold = True
        link.ForeColor = System.Drawing.Color.White
        link.PostBackUrl = "~/SMTPIN/proxy.aspx"
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("Proxyeigenschaften"))
        Return link
    End Function

    Private Function __BuildControlLinkButton2() As LinkButton
        Dim link As New LinkButton()
        LinkButton2 = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "LinkButton2"
        link.Font.Bold = True
        link.ForeColor = System.Drawing.Color.FromArgb(57, 110, 170)
        link.PostBackUrl = "~/SMTPIN/filter.aspx"
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("Filtereigenschaften"))
        Return link
    End Function

    Private Function __BuildControlLinkButton3() As LinkButton
        Dim link As New LinkButton()
        LinkButton3 = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "LinkButton3"
        link.Font.Bold = True
        link.ForeColor = System.Drawing.Color.White
        link.PostBackUrl = "~/SMTPIN/Whitelist.aspx"
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("Whitelist"))
        Return link
    End Function

    Private Function __BuildControlLinkButton4() As LinkButton
        Dim link As New LinkButton()
        LinkButton4 = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "LinkButton4"
        link.Font.Bold = True
        link.ForeColor = System.Drawing.Color.White
        link.PostBackUrl = "~/SMTPIN/Blacklist.aspx"
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("Blacklist"))
        Return link
    End Function

    Private Function __BuildControlLinkButton5() As LinkButton
        Dim link As New LinkButton()
        LinkButton5 = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "LinkButton5"
        link.Font.Bold = True
        link.ForeColor = System.Drawing.Color.White
        link.PostBackUrl = "~/SMTPIN/Members.aspx"
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("Mitglieder"))
        Return link
    End Function

    Private Function __BuildControlLinkButton6() As LinkButton
        Dim link As New LinkButton()
        LinkButton6 = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "LinkButton6"
        link.Font.Bold = True
        link.ForeColor = System.Drawing.Color.White
        link.PostBackUrl = "~/SMTPIN/Relay.aspx"
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("Relay"))
        Return link
    End Function

    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim navMenu As Menu
        Dim link1, link2, link3, link4, link5, link6 As LinkButton
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        navMenu = __BuildControlMainMenu()
        parser.AddParsedSubObject(navMenu)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <table style=""z-index: 102; left: 248px; width: 576px; position: absolute; top: 64px;" & vbCrLf & "        border-collapse: collapse; height: 1px"">" & vbCrLf & "        <tr>" & vbCrLf & "            <td colspan=""8"" rowspan=""3"" style=""width: 574px; height: 15px"">" & vbCrLf & "                "))
        link1 = __BuildControlLinkButton1()
        parser.AddParsedSubObject(link1)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
        link2 = __BuildControlLinkButton2()
        parser.AddParsedSubObject(link2)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
        link3 = __BuildControlLinkButton3()
        parser.AddParsedSubObject(link3)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
        link4 = __BuildControlLinkButton4()
        parser.AddParsedSubObject(link4)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                "))
        link5 = __BuildControlLinkButton5()
        parser.AddParsedSubObject(link5)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        link6 = __BuildControlLinkButton6()
        parser.AddParsedSubObject(link6)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "        <tr>" & vbCrLf & "        </tr>" & vbCrLf & "    </table>" & vbCrLf))
    End Sub

    Private Sub __BuildControlTree(ByVal __ctrl As smtpin_filter_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Filtereinstellung"
        InitializeCulture()
        AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return 1430154744
    End Function

    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
