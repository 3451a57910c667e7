Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class spamfilter_links_aspx
    Inherits Global.SpamFilter_Links
    Implements System.Web.IHttpHandler

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    Public Sub New()
        Me.AppRelativeVirtualPath = "~/SpamFilter/Links.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(3) As String
            dependencies(0) = "~/SpamFilter/Links.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/SpamFilter/Links.aspx.vb"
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

    Private Function __BuildControlcbSearchHTMLWeblinks() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbSearchHTMLWeblinks = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbSearchHTMLWeblinks"
        ctrl.Text = "Suche in HTML Seiten nach Werbelinks"
        Return ctrl
    End Function

    Private Function __BuildControlLabel1() As Label
        Dim ctrl As New Label()
        Me.Label1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.Text = "Bei mehr als "
        Return ctrl
    End Function

    Private Function __BuildControltxtLinksAmount() As TextBox
        Dim ctrl As New TextBox()
        Me.txtLinksAmount = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtLinksAmount"
        ctrl.Width = New Unit(48.0R, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControlLabel2() As Label
        Dim ctrl As New Label()
        Me.Label2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label2"
        ctrl.Text = "Links als SPAM markieren"
        Return ctrl
    End Function

    Private Function __BuildControlcbSearchHTMLEmaillinks() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbSearchHTMLEmaillinks = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbSearchHTMLEmaillinks"
        ctrl.Text = "Suche in HTML Emails nach Emaillinks"
        Return ctrl
    End Function

    Private Function __BuildControlLabel3() As Label
        Dim ctrl As New Label()
        Me.Label3 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label3"
        ctrl.Text = "Bei mehr als "
        Return ctrl
    End Function

    Private Function __BuildControltxtLinksAmount2() As TextBox
        Dim ctrl As New TextBox()
        Me.txtLinksAmount2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtLinksAmount2"
        ctrl.Width = New Unit(48.0R, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControlLabel4() As Label
        Dim ctrl As New Label()
        Me.Label4 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label4"
        ctrl.Text = "Links als SPAM markieren"
        Return ctrl
    End Function

    Private Function __BuildControlcbSearchHTMLPics() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbSearchHTMLPics = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbSearchHTMLPics"
        ctrl.Text = "Suche in HTML Emails nach externen Links zu Bildern"
        Return ctrl
    End Function

    Private Function __BuildControlLabel5() As Label
        Dim ctrl As New Label()
        Me.Label5 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label5"
        ctrl.Text = "Bei mehr als "
        Return ctrl
    End Function

    Private Function __BuildControltxtMailAmount3() As TextBox
        Dim ctrl As New TextBox()
        Me.txtMailAmount3 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtMailAmount3"
        ctrl.Width = New Unit(48.0R, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControlLabel6() As Label
        Dim ctrl As New Label()
        Me.Label6 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label6"
        ctrl.Text = "Links als SPAM markieren"
        Return ctrl
    End Function

    Private Function __BuildControlcbObjectTags() As CheckBox
        Dim ctrl As New CheckBox()
        Me.cbObjectTags = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cbObjectTags"
        ctrl.Text = "Suche in HTML Emails ""Object Tags""  mit externem Links"
        Return ctrl
    End Function

    Private Function __BuildControlLabel7() As Label
        Dim ctrl As New Label()
        Me.Label7 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label7"
        ctrl.Text = "Spamwahrscheinlichkeit:"
        Return ctrl
    End Function

    Private Function __BuildControltxtProbability() As TextBox
        Dim ctrl As New TextBox()
        Me.txtProbability = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtProbability"
        ctrl.Width = New Unit(40.0R, UnitType.Pixel)
        Return ctrl
    End Function

    Private Function __BuildControlButton1() As Button
        Dim ctrl As New Button()
        Me.Button1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Button1"
        ctrl.Text = "übernehmen"
        Return ctrl
    End Function

    Private Function __BuildControllblError() As Label
        Dim ctrl As New Label()
        Me.lblError = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblError"
        ctrl.ForeColor = System.Drawing.Color.DarkRed
        Return ctrl
    End Function

    Private Sub __BuildControlContent3(ByVal __ctrl As Control)
        Dim weblinksBox As CheckBox
        Dim label5Ctrl As Label
        Dim mailAmount3Box As TextBox
        Dim label6Ctrl As Label
        Dim objectTagsBox As CheckBox
        Dim label7Ctrl As Label
        Dim probabilityBox As TextBox
        Dim button1Ctrl As Button
        Dim errorLabel As Label
        Dim label1Ctrl As Label
        Dim linksAmountBox As TextBox
        Dim label2Ctrl As Label
        Dim emaillinksBox As CheckBox
        Dim label3Ctrl As Label
        Dim linksAmount2Box As TextBox
        Dim label4Ctrl As Label
        Dim picsBox As CheckBox
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14885, 913, True))
        weblinksBox = Me.__BuildControlcbSearchHTMLWeblinks()
        parser.AddParsedSubObject(weblinksBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15798, 326, True))
        label1Ctrl = Me.__BuildControlLabel1()
        parser.AddParsedSubObject(label1Ctrl)
        linksAmountBox = Me.__BuildControltxtLinksAmount()
        parser.AddParsedSubObject(linksAmountBox)
        label2Ctrl = Me.__BuildControlLabel2()
        parser.AddParsedSubObject(label2Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16124, 622, True))
        emaillinksBox = Me.__BuildControlcbSearchHTMLEmaillinks()
        parser.AddParsedSubObject(emaillinksBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16746, 314, True))
        label3Ctrl = Me.__BuildControlLabel3()
        parser.AddParsedSubObject(label3Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        linksAmount2Box = Me.__BuildControltxtLinksAmount2()
        parser.AddParsedSubObject(linksAmount2Box)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        label4Ctrl = Me.__BuildControlLabel4()
        parser.AddParsedSubObject(label4Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17060, 638, True))
        picsBox = Me.__BuildControlcbSearchHTMLPics()
        parser.AddParsedSubObject(picsBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17698, 335, True))
        label5Ctrl = Me.__BuildControlLabel5()
        parser.AddParsedSubObject(label5Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        mailAmount3Box = Me.__BuildControltxtMailAmount3()
        parser.AddParsedSubObject(mailAmount3Box)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        label6Ctrl = Me.__BuildControlLabel6()
        parser.AddParsedSubObject(label6Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18033, 646, True))
        objectTagsBox = Me.__BuildControlcbObjectTags()
        parser.AddParsedSubObject(objectTagsBox)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18679, 368, True))
        label7Ctrl = Me.__BuildControlLabel7()
        parser.AddParsedSubObject(label7Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        probabilityBox = Me.__BuildControltxtProbability()
        parser.AddParsedSubObject(probabilityBox)
        parser.AddParsedSubObject(New LiteralControl("%<br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colspan=""3"" style=""height: 3px; text-align: right"">" & vbCrLf & "                    "))
        button1Ctrl = Me.__BuildControlButton1()
        parser.AddParsedSubObject(button1Ctrl)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        "))
        errorLabel = Me.__BuildControllblError()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    Private Sub __BuildControl__control2(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menu"
    End Sub

    Private Sub __BuildControl__control3(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuItem"
    End Sub

    Private Sub __BuildControl__control4(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuPopupItem"
    End Sub

    Private Sub __BuildControl__control5(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menuPopup"
    End Sub

    Private Sub __BuildControl__control6(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuSelectedItem"
    End Sub

    Private Sub __BuildControl__control7(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuPopupItem"
        __ctrl.Font.Strikeout = False
    End Sub

    Private Function __BuildControl__control9() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/plugins.aspx"
        item.Text = "RegExp Filter"
        item.Value = "RegExp Filter"
        Return item
    End Function

    Private Function __BuildControl__control10() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/Links.aspx"
        item.Selected = True
        item.Text = "Links Filter"
        item.Value = "Links Filter"
        Return item
    End Function

    Private Function __BuildControl__control11() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/Charakter.aspx"
        item.Text = "Charakterset Filter"
        item.Value = "Charakterset Filter"
        Return item
    End Function

    Private Function __BuildControl__control12() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/Attachment.aspx"
        item.Text = "Attachment Filter"
        item.Value = "Attachment Filter"
        Return item
    End Function

    Private Function __BuildControl__control13() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/DNSMX.aspx"
        item.Text = "DNSMX Entry Filter"
        item.Value = "DNSMX Entry Filter"
        Return item
    End Function

    Private Function __BuildControl__control14() As MenuItem
        Dim item As New MenuItem()
        item.NavigateUrl = "~/SpamFilter/DNSBlacklistFilter.aspx"
        item.Text = "DNS Blacklist Filter"
        item.Value = "DNS Blacklist Filter"
        Return item
    End Function

    Private Sub __BuildControl__control8(ByVal __ctrl As MenuItemCollection)
        Dim regExpItem As MenuItem = Me.__BuildControl__control9()
        __ctrl.Add(regExpItem)
        Dim linksItem As MenuItem = Me.__BuildControl__control10()
        __ctrl.Add(linksItem)
        Dim charsetItem As MenuItem = Me.__BuildControl__control11()
        __ctrl.Add(charsetItem)
        Dim attachmentItem As MenuItem = Me.__BuildControl__control12()
        __ctrl.Add(attachmentItem)
        Dim dnsmxItem As MenuItem = Me.__BuildControl__control13()
        __ctrl.Add(dnsmxItem)
        Dim blacklistItem As MenuItem = Me.__BuildControl__control14()
        __ctrl.Add(blacklistItem)
    End Sub

    Private Sub __BuildControl__control15(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuItemHover"
    End Sub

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
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
        Me.__BuildControl__control2(ctrl.StaticMenuStyle)
        Me.__BuildControl__control3(ctrl.StaticMenuItemStyle)
        Me.__BuildControl__control4(ctrl.DynamicHoverStyle)
        Me.__BuildControl__control5(ctrl.DynamicMenuStyle)
        Me.__BuildControl__control6(ctrl.StaticSelectedStyle)
        Me.__BuildControl__control7(ctrl.DynamicMenuItemStyle)
        Me.__BuildControl__control8(ctrl.Items)
        Me.__BuildControl__control15(ctrl.StaticHoverStyle)
        Return ctrl
    End Function

    Private Sub __BuildControlContent4(ByVal __ctrl As Control)
        Dim menuCtrl As Menu
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        menuCtrl = Me.__BuildControlMainMenu()
        parser.AddParsedSubObject(menuCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_links_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Links Filter"
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent3)))
        Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent4)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return -606258113
    End Function

    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
