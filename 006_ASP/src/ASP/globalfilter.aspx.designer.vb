Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class spamfilter_globalfilter_aspx
    Inherits Global.globalfilter
    Implements System.Web.IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/SpamFilter/globalfilter.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(3) As String
            dependencies(0) = "~/SpamFilter/globalfilter.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/SpamFilter/globalfilter.aspx.vb"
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
        Dim ctrl As New Label()
        Me.Label1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "Setzen Sie hier bitte Ihre Filtereinstellungen die für alle Konten gelten"
        Return ctrl
    End Function

    Private Function __BuildControlcbExpert() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbExpert = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbExpert"
        ctrl.Text = "Aktiviere Experteneinstellungen (Globaler Filter wird deaktiviert und Einstellungen müssen pro Konto gesetzt werden)"
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    Private Function __BuildControlLabel2() As Label
        Dim ctrl As New Label()
        Me.Label2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        ctrl.Text = "Filter:"
        Return ctrl
    End Function

    Private Function __BuildControl__control5() As ListItem
        Dim item As New ListItem()
        item.Text = "Blacklist aktivieren"
        Return item
    End Function

    Private Function __BuildControl__control6() As ListItem
        Dim item As New ListItem()
        item.Text = "Whitelist aktivieren"
        Return item
    End Function

    Private Function __BuildControl__control7() As ListItem
        Dim item As New ListItem()
        item.Text = "Unbekannte überprüfen"
        Return item
    End Function

    Private Sub __BuildControl__control4(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(Me.__BuildControl__control5())
        __ctrl.Add(Me.__BuildControl__control6())
        __ctrl.Add(Me.__BuildControl__control7())
    End Sub

    Private Function __BuildControlCBLLists() As CheckBoxList
        Dim ctrl As New CheckBoxList()
        Me.CBLLists = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CBLLists"
        Me.__BuildControl__control4(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControl__control9() As ListItem
        Dim item As New ListItem()
        item.Text = "Plugin-Filter aktivieren"
        Return item
    End Function

    Private Function __BuildControl__control10() As ListItem
        Dim item As New ListItem()
        item.Text = "Sperrwort-Filer aktivieren"
        Return item
    End Function

    Private Function __BuildControl__control11() As ListItem
        Dim item As New ListItem()
        item.Text = "Ignoriere HTML-Tags"
        Return item
    End Function

    Private Sub __BuildControl__control8(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(Me.__BuildControl__control9())
        __ctrl.Add(Me.__BuildControl__control10())
        __ctrl.Add(Me.__BuildControl__control11())
    End Sub

    Private Function __BuildControlCBLFilter() As CheckBoxList
        Dim ctrl As New CheckBoxList()
        Me.CBLFilter = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CBLFilter"
        Me.__BuildControl__control8(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControl__control13() As ListItem
        Dim item As New ListItem()
        item.Text = "Aktiviere den lernenden Filter"
        Return item
    End Function

    Private Function __BuildControl__control14() As ListItem
        Dim item As New ListItem()
        item.Text = "Lerne automatisch von meinen Freunden"
        Return item
    End Function

    Private Function __BuildControl__control15() As ListItem
        Dim item As New ListItem()
        item.Text = "Lerne automatisch von blockierten Sendern"
        Return item
    End Function

    Private Function __BuildControl__control16() As ListItem
        Dim item As New ListItem()
        item.Text = "Lerne von wieder versendeten SPAm Mails"
        Return item
    End Function

    Private Sub __BuildControl__control12(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(Me.__BuildControl__control13())
        __ctrl.Add(Me.__BuildControl__control14())
        __ctrl.Add(Me.__BuildControl__control15())
        __ctrl.Add(Me.__BuildControl__control16())
    End Sub

    Private Function __BuildControlCBLLearning() As CheckBoxList
        Dim ctrl As New CheckBoxList()
        Me.CBLLearning = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CBLLearning"
        Me.__BuildControl__control12(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControlcbSpam() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbSpam = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbSpam"
        ctrl.Text = "SPAM zustellen (Mails mit SPAM Inhalt werden als *SPAM* gekennzeichnet und in den Junk Emal Ordner verschoben)"
        Return ctrl
    End Function

    Private Function __BuildControlcbAttachment() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbAttachment = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbAttachment"
        ctrl.Text = "Attachments extrahieren"
        Return ctrl
    End Function

    Private Function __BuildControl__control3() As WizardStep
        Dim ctrl As New WizardStep()
        ctrl.Title = "Step 1"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <table style=""width: 640px"">" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""text-align: center"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlLabel1())
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    <br />" & vbCrLf & "                    <br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""text-align: left"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlcbExpert())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 360, True))
        parser.AddParsedSubObject(Me.__BuildControlLabel2())
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""vertical-align: top; width: 177px; height: 107px"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlCBLLists())
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td style=""vertical-align: top; height: 107px"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlCBLFilter())
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td style=""height: 107px; vertical-align: top;"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlCBLLearning())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(360, 342, True))
        parser.AddParsedSubObject(Me.__BuildControlcbSpam())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlcbAttachment())
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""height: 12px"">" & vbCrLf & "                    &nbsp;</td>" & vbCrLf & "            </tr>" & vbCrLf & "            " & vbCrLf & "        </table>" & vbCrLf & "                "))
        Return ctrl
    End Function

    Private Function __BuildControlLabel3() As Label
        Dim ctrl As New Label()
        Me.Label3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label3"
        ctrl.Text = "Aggressivität:"
        Return ctrl
    End Function

    Private Function __BuildControlcbAggressiv() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbAggressiv = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbAggressiv"
        ctrl.Text = "Aggressiv vorgehen aktivieren (Mails werden direkt vom Server gelöscht)"
        Return ctrl
    End Function

    Private Function __BuildControlLabel4() As Label
        Dim ctrl As New Label()
        Me.Label4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label4"
        ctrl.Text = "Schwellenwert:"
        Return ctrl
    End Function

    Private Function __BuildControlLabel5() As Label
        Dim ctrl As New Label()
        Me.Label5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label5"
        ctrl.Text = "Whitelist verhalten:"
        Return ctrl
    End Function

    Private Function __BuildControl__control19() As ListItem
        Dim item As New ListItem()
        item.Text = "0%"
        Return item
    End Function

    Private Function __BuildControl__control20() As ListItem
        Dim item As New ListItem()
        item.Text = "25%"
        Return item
    End Function

    Private Function __BuildControl__control21() As ListItem
        Dim item As New ListItem()
        item.Text = "50%"
        Return item
    End Function

    Private Function __BuildControl__control22() As ListItem
        Dim item As New ListItem()
        item.Text = "75%"
        Return item
    End Function

    Private Function __BuildControl__control23() As ListItem
        Dim item As New ListItem()
        item.Text = "100%"
        Return item
    End Function

    Private Sub __BuildControl__control18(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(Me.__BuildControl__control19())
        __ctrl.Add(Me.__BuildControl__control20())
        __ctrl.Add(Me.__BuildControl__control21())
        __ctrl.Add(Me.__BuildControl__control22())
        __ctrl.Add(Me.__BuildControl__control23())
    End Sub

    Private Function __BuildControlddlSchwelle() As DropDownList
        Dim ctrl As New DropDownList()
        Me.ddlSchwelle = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlSchwelle"
        Me.__BuildControl__control18(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControl__control25() As ListItem
        Dim item As New ListItem()
        item.Text = "stop"
        Return item
    End Function

    Private Function __BuildControl__control26() As ListItem
        Dim item As New ListItem()
        item.Text = "continue"
        Return item
    End Function

    Private Sub __BuildControl__control24(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(Me.__BuildControl__control25())
        __ctrl.Add(Me.__BuildControl__control26())
    End Sub

    Private Function __BuildControlddlWhitelist() As DropDownList
        Dim ctrl As New DropDownList()
        Me.ddlWhitelist = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlWhitelist"
        Me.__BuildControl__control24(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControlLabel6() As Label
        Dim ctrl As New Label()
        Me.Label6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label6"
        ctrl.Text = "Methode des lernenden Filters:"
        Return ctrl
    End Function

    Private Function __BuildControl__control28() As ListItem
        Dim item As New ListItem()
        item.Text = "bayesian"
        Return item
    End Function

    Private Function __BuildControl__control29() As ListItem
        Dim item As New ListItem()
        item.Text = "alternativ"
        Return item
    End Function

    Private Sub __BuildControl__control27(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(Me.__BuildControl__control28())
        __ctrl.Add(Me.__BuildControl__control29())
    End Sub

    Private Function __BuildControlddlMethod() As DropDownList
        Dim ctrl As New DropDownList()
        Me.ddlMethod = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ddlMethod"
        Me.__BuildControl__control27(ctrl.Items)
        Return ctrl
    End Function

    Private Function __BuildControlLabel7() As Label
        Dim ctrl As New Label()
        Me.Label7 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label7"
        ctrl.Text = "Trainings Einstellungen:"
        Return ctrl
    End Function

    Private Function __BuildControlLabel8() As Label
        Dim ctrl As New Label()
        Me.Label8 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label8"
        ctrl.Text = "Mails nicht länger behalten als"
        Return ctrl
    End Function

    Private Function __BuildControltxtTage() As TextBox
        Dim ctrl As New TextBox()
        Me.txtTage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtTage"
        ctrl.Width = New Unit(48, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControlLabel9() As Label
        Dim ctrl As New Label()
        Me.Label9 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label9"
        ctrl.Text = "Tage und Festplattenspeicher auf "
        Return ctrl
    End Function

    Private Function __BuildControltxtSize() As TextBox
        Dim ctrl As New TextBox()
        Me.txtSize = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtSize"
        ctrl.Width = New Unit(56, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControlLabel10() As Label
        Dim ctrl As New Label()
        Me.Label10 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label10"
        ctrl.Text = "KB begrenzen"
        Return ctrl
    End Function

    Private Function __BuildControlLabel11() As Label
        Dim ctrl As New Label()
        Me.Label11 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label11"
        ctrl.Text = "Update der externen Liste von DALDAREX:"
        Return ctrl
    End Function

    Private Function __BuildControlButton1() As Button
        Dim ctrl As New Button()
        Me.Button1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Button1"
        ctrl.Text = "jetzt updaten"
        Return ctrl
    End Function

    Private Function __BuildControlcbAutoUpdate() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbAutoUpdate = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbAutoUpdate"
        ctrl.Text = "Autoupdate aktivieren"
        Return ctrl
    End Function

    Private Function __BuildControlLabel12() As Label
        Dim ctrl As New Label()
        Me.Label12 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label12"
        ctrl.Text = "Emails nicht auf SPAM überprüfen ab Größe"
        Return ctrl
    End Function

    Private Function __BuildControltxtSpamSize() As TextBox
        Dim ctrl As New TextBox()
        Me.txtSpamSize = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtSpamSize"
        ctrl.Width = New Unit(56, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControl__control17() As WizardStep
        Dim ctrl As New WizardStep()
        ctrl.Title = "Step 2"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""width: 560px"">" & vbCrLf & "                      <tr>" & vbCrLf & "                <td colspan=""3"" style=""height: 59px"">" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlLabel3())
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlcbAggressiv())
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"))
        parser.AddParsedSubObject(Me.__BuildControlLabel4())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlLabel5())
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"))
        parser.AddParsedSubObject(Me.__BuildControlddlSchwelle())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp;&nbsp;" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlddlWhitelist())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(702, 327, True))
        parser.AddParsedSubObject(Me.__BuildControlLabel6())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                    &nbsp;<br />" & vbCrLf & "                    &nbsp; &nbsp;" & vbCrLf & "                    &nbsp; &nbsp; " & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlddlMethod())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1029, 284, True))
        parser.AddParsedSubObject(Me.__BuildControlLabel7())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp;<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; " & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlLabel8())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControltxtTage())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlLabel9())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControltxtSize())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlLabel10())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1313, 284, True))
        parser.AddParsedSubObject(Me.__BuildControlLabel11())
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlButton1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlcbAutoUpdate())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1597, 340, True))
        parser.AddParsedSubObject(Me.__BuildControlLabel12())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControltxtSpamSize())
        parser.AddParsedSubObject(New LiteralControl("KByte</td>" & vbCrLf & "            </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
        Return ctrl
    End Function

    Private Sub __BuildControl__control2(ByVal __ctrl As WizardStepCollection)
        __ctrl.Add(Me.__BuildControl__control3())
        __ctrl.Add(Me.__BuildControl__control17())
    End Sub

    Private Function __BuildControlWizard1() As Wizard
        Dim ctrl As New Wizard()
        Me.Wizard1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Wizard1"
        ctrl.Height = New Unit(488, UnitType.Pixel)
        ctrl.Width = New Unit(848, UnitType.Pixel)
        ctrl.ActiveStepIndex = 0
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: top; text-align: left")
        ctrl.CancelButtonText = ""
        ctrl.CancelButtonType = ButtonType.Link
        ctrl.DisplaySideBar = False
        ctrl.FinishCompleteButtonText = "übernehmen"
        ctrl.FinishPreviousButtonText = "zurück"
        ctrl.StartNextButtonText = "weitere Einstellungen"
        ctrl.StepPreviousButtonText = "zurück"
        ctrl.FinishCompleteButtonType = ButtonType.Link
        ctrl.FinishPreviousButtonType = ButtonType.Link
        ctrl.StartNextButtonType = ButtonType.Link
        ctrl.StepNextButtonText = ""
        ctrl.StepPreviousButtonType = ButtonType.Link
        Me.__BuildControl__control2(ctrl.WizardSteps)
        Return ctrl
    End Function

    Private Function __BuildControllblError() As Label
        Dim ctrl As New Label()
        Me.lblError = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblError"
        ctrl.ForeColor = Color.DarkRed
        Return ctrl
    End Function

    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1937, 531, True))
        parser.AddParsedSubObject(Me.__BuildControlWizard1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControllblError())
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "            <br />" & vbCrLf & "            <br />" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_globalfilter_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Globale Filtereinstellungen"
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return 182350482
    End Function

    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
