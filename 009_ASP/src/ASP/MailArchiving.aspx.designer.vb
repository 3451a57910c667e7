Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class einstellungen_mailarchiving_aspx
        Inherits Global.Einstellungen_MailArchiving
        Implements System.Web.IHttpHandler

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Einstellungen/MailArchiving.aspx"
            If Not einstellungen_mailarchiving_aspx.__initialized Then
                einstellungen_mailarchiving_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(3) As String
                dependencies(0) = "~/Einstellungen/MailArchiving.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/Einstellungen/MailArchiving.aspx.vb"
                einstellungen_mailarchiving_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                einstellungen_mailarchiving_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function __BuildControlLabel1() As Label
            Dim ctrl As Label = New Label()
            Me.Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Hier können Sie Ihre Einstellung für die Archivierung der Emails bearbeiten"
            Return ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim ctrl As Label = New Label()
            Me.Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "Archivierung:"
            Return ctrl
        End Function

        Private Function __BuildControlbtnArchive() As Button
            Dim ctrl As Button = New Button()
            Me.btnArchive = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnArchive"
            ctrl.Text = "Mails jetzt archivieren"
            Return ctrl
        End Function

        Private Function __BuildControlcbKeepMails() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.cbKeepMails = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbKeepMails"
            ctrl.Text = "Mails von heute behalten"
            Return ctrl
        End Function

        Private Function __BuildControlLabel3() As Label
            Dim ctrl As Label = New Label()
            Me.Label3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label3"
            ctrl.Text = "Archivierungsverzeichnis:"
            Return ctrl
        End Function

        Private Function __BuildControltxtFolder() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.txtFolder = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtFolder"
            ctrl.Width = New Unit(320.0R, UnitType.Pixel)
            Return ctrl
        End Function

        Private Function __BuildControlcbActivate() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.cbActivate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbActivate"
            ctrl.Text = "Mailarchivierung aktivieren und"
            Return ctrl
        End Function

        Private Function __BuildControl__control3() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "1"
            item.Text = "täglich"
            Return item
        End Function

        Private Function __BuildControl__control4() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "7"
            item.Text = "wöchentlich"
            Return item
        End Function

        Private Function __BuildControl__control5() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "30"
            item.Text = "monatlich"
            Return item
        End Function

        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            Dim dailyItem As ListItem = Me.__BuildControl__control3()
            __ctrl.Add(dailyItem)
            Dim weeklyItem As ListItem = Me.__BuildControl__control4()
            __ctrl.Add(weeklyItem)
            Dim monthlyItem As ListItem = Me.__BuildControl__control5()
            __ctrl.Add(monthlyItem)
        End Sub

        Private Function __BuildControlddlTime() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlTime = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlTime"
            Me.__BuildControl__control2(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControlcbDelete() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.cbDelete = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbDelete"
            ctrl.Text = "Mails nach der Archivierung löschen"
            Return ctrl
        End Function

        Private Function __BuildControlLabel6() As Label
            Dim ctrl As Label = New Label()
            Me.Label6 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label6"
            ctrl.Text = "Statistik:"
            Return ctrl
        End Function

        Private Function __BuildControlcbStatistik() As CheckBox
            Dim ctrl As CheckBox = New CheckBox()
            Me.cbStatistik = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "cbStatistik"
            ctrl.Text = "Statistik für empfangene Mails jede Stunde aktualisieren (Reports.xml)"
            Return ctrl
        End Function

        Private Function __BuildControlbtnSave() As Button
            Dim ctrl As Button = New Button()
            Me.btnSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSave"
            ctrl.Text = "übernehmen"
            Return ctrl
        End Function

        Private Function __BuildControllblError() As Label
            Dim ctrl As Label = New Label()
            Me.lblError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblError"
            ctrl.ForeColor = System.Drawing.Color.DarkRed
            Return ctrl
        End Function

        Private Function __BuildControllblInfo() As Label
            Dim ctrl As Label = New Label()
            Me.lblInfo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblInfo"
            ctrl.ForeColor = System.Drawing.Color.Green
            Return ctrl
        End Function

        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2766, 679, True))
            Dim label1Control As Label = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(label1Control)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""height: 14px"">" & vbCrLf & "                    "))
            Dim label2Control As Label = Me.__BuildControlLabel2()
            parser.AddParsedSubObject(label2Control)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            Dim archiveButton As Button = Me.__BuildControlbtnArchive()
            parser.AddParsedSubObject(archiveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim keepMailsBox As CheckBox = Me.__BuildControlcbKeepMails()
            parser.AddParsedSubObject(keepMailsBox)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            Dim label3Control As Label = Me.__BuildControlLabel3()
            parser.AddParsedSubObject(label3Control)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            Dim folderBox As TextBox = Me.__BuildControltxtFolder()
            parser.AddParsedSubObject(folderBox)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            Dim activateBox As CheckBox = Me.__BuildControlcbActivate()
            parser.AddParsedSubObject(activateBox)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
            Dim timeList As DropDownList = Me.__BuildControlddlTime()
            parser.AddParsedSubObject(timeList)
            parser.AddParsedSubObject(New LiteralControl("ausführen &nbsp;<br />" & vbCrLf & "                    &nbsp;" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            Dim deleteBox As CheckBox = Me.__BuildControlcbDelete()
            parser.AddParsedSubObject(deleteBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3445, 305, True))
            Dim label6Control As Label = Me.__BuildControlLabel6()
            parser.AddParsedSubObject(label6Control)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
            Dim statisticsBox As CheckBox = Me.__BuildControlcbStatistik()
            parser.AddParsedSubObject(statisticsBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3750, 345, True))
            Dim saveButton As Button = Me.__BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        "))
            Dim errorLabel As Label = Me.__BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            Dim infoLabel As Label = Me.__BuildControllblInfo()
            parser.AddParsedSubObject(infoLabel)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        Private Sub __BuildControl__control6(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control7(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control8(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control9(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control10(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        Private Sub __BuildControl__control11(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        Private Function __BuildControl__control13() As MenuItem
            Dim item As MenuItem = New MenuItem()
            item.NavigateUrl = "~/Einstellungen/Parser.aspx"
            item.Text = "Parser"
            item.Value = "Parser"
            Return item
        End Function

        Private Function __BuildControl__control14() As MenuItem
            Dim item As MenuItem = New MenuItem()
            item.NavigateUrl = "~/Einstellungen/logging.aspx"
            item.Text = "Log&Archivierung"
            item.Value = "Log&Archivierung"
            Return item
        End Function

        Private Function __BuildControl__control15() As MenuItem
            Dim item As MenuItem = New MenuItem()
            item.NavigateUrl = "~/Einstellungen/network.aspx"
            item.Text = "Netzwerk"
            item.Value = "Netzwerk"
            Return item
        End Function

        Private Function __BuildControl__control16() As MenuItem
            Dim item As MenuItem = New MenuItem()
            item.NavigateUrl = "~/Einstellungen/MailArchiving.aspx"
            item.Selected = True
            item.Text = "EmailArchivierung"
            item.Value = "Email Archivierung"
            Return item
        End Function

        Private Sub __BuildControl__control12(ByVal __ctrl As MenuItemCollection)
            Dim parserItem As MenuItem = Me.__BuildControl__control13()
            __ctrl.Add(parserItem)
            Dim loggingItem As MenuItem = Me.__BuildControl__control14()
            __ctrl.Add(loggingItem)
            Dim networkItem As MenuItem = Me.__BuildControl__control15()
            __ctrl.Add(networkItem)
            Dim archivingItem As MenuItem = Me.__BuildControl__control16()
            __ctrl.Add(archivingItem)
        End Sub

        Private Sub __BuildControl__control17(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        Private Function __BuildControlMainMenu() As Menu
            Dim ctrl As Menu = New Menu()
            Me.MainMenu = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainMenu"
            ctrl.DynamicEnableDefaultPopOutImage = False
            ctrl.MaximumDynamicDisplayLevels = 2
            ctrl.Orientation = Orientation.Horizontal
            ctrl.StaticEnableDefaultPopOutImage = False
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            Me.__BuildControl__control6(ctrl.StaticMenuStyle)
            Me.__BuildControl__control7(ctrl.StaticMenuItemStyle)
            Me.__BuildControl__control8(ctrl.DynamicHoverStyle)
            Me.__BuildControl__control9(ctrl.DynamicMenuStyle)
            Me.__BuildControl__control10(ctrl.StaticSelectedStyle)
            Me.__BuildControl__control11(ctrl.DynamicMenuItemStyle)
            Me.__BuildControl__control12(ctrl.Items)
            Me.__BuildControl__control17(ctrl.StaticHoverStyle)
            Return ctrl
        End Function

        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim menuControl As Menu = Me.__BuildControlMainMenu()
            parser.AddParsedSubObject(menuControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        Private Sub __BuildControlTree(ByVal __ctrl As einstellungen_mailarchiving_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Email Archivierung"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(einstellungen_mailarchiving_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(einstellungen_mailarchiving_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return 1171743615
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
