' Builds the ASP.NET page for ~/SMTPOUT/smtpout.aspx in code: a form for outbound SMTP settings
' with a three-option checkbox list, port and IP fields, SMTP authentication boxes, domain login
' fields, smarthost host, port, method and credentials, test and save buttons, and info and error
' labels. FrameworkInitialize drives construction: it points the page at a shared string resource,
' builds the control tree, registers file dependencies and turns on request validation. The tree
' only registers two content templates for the master page, and their builder methods run when
' those templates are instantiated. Each control comes from a small factory that stores it in the
' matching field inherited from SMTPOUT_smtpout. Static markup between controls comes from inline
' literals or from contiguous slices of the shared string resource, and the second template fills
' the top navigation menu.
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Constructs controls and markup only; the values typed into them are handled outside this
    ''' class, so control IDs and the inherited fields assigned here must stay in step with the
    ''' SMTPOUT_smtpout base type.
    ''' </summary>
    <CompilerGlobalScope()>
    Public Class smtpout_smtpout_aspx
        Inherits Global.SMTPOUT_smtpout
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Becomes true once the first instance has loaded the shared string resource and
        ''' dependency list; later instances skip that work and reuse the two shared fields below.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Markup text shared by every instance; FrameworkInitialize passes it to
        ''' SetStringResourcePointer, and each CreateResourceBasedLiteralControl call reads a slice
        ''' of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the page, the master page and their code files, registered on every
        ''' instance by AddWrappedFileDependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs once per request for the new page instance; only the first instance fills the
        ''' shared resource and dependency fields, guarded by __initialized.
        ''' </summary>
        Public Sub New()
            ' Same path as the first dependency entry and as the NavigateUrl of the selected menu
            ' item.
            Me.AppRelativeVirtualPath = "~/SMTPOUT/smtpout.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 3 gives four slots, indices 0 through 3, one for each path
                ' below.
                Dim dependencies(3) As String
                dependencies(0) = "~/SMTPOUT/smtpout.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SMTPOUT/smtpout.aspx.vb"
                ' Wrapped only once; FrameworkInitialize reuses the stored object for every
                ' instance instead of rebuilding it.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' Set last, so the flag turns true only after both shared fields hold their
                ' values.
                __initialized = True
            End If
            ' Sits outside the one-time block, so every instance of this page sets ScriptTimeout,
            ' which the framework counts in seconds.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False means handlers named by convention, such as Page_Load, are not wired up
        ''' automatically; only handlers attached explicitly run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Only Text is set, and no item is marked Selected; ListItem returns Text as Value when no
        ''' Value was given, so each option's value is its German label.
        ''' </summary>
        Private Function __BuildControl__control3() As ListItem
            Dim item As New ListItem()
            item.Text = "SMTP Outbound gateway aktivieren"
            Return item
        End Function

        Private Function __BuildControl__control4() As ListItem
            Dim item As New ListItem()
            item.Text = "Domänen Authentifizierung aktivieren"
            Return item
        End Function

        Private Function __BuildControl__control5() As ListItem
            Dim item As New ListItem()
            item.Text = "Statt Computername spezielle IP verwenden"
            Return item
        End Function

        ''' <summary>
        ''' Adds the three options in a fixed order, giving them indices 0, 1 and 2; code that reads
        ''' this list by index depends on that order.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control3()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control4()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control5()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' Every factory in this class follows the same steps: create the control, store it in the
        ''' inherited field so the rest of the page can reach it, set TemplateControl, apply the
        ''' theme skin, then set explicit properties.
        ''' </summary>
        Private Function __BuildControlCBLOptions() As CheckBoxList
            Dim ctrl As New CheckBoxList()
            CBLOptions = ctrl
            ctrl.TemplateControl = Me
            ' The skin is applied before ID and the other properties, so values set afterwards
            ' override the style sheet theme defaults rather than the other way round.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBLOptions"
            ' Ticking or unticking any of the three options posts the form back at once instead of
            ' waiting for a button.
            ctrl.AutoPostBack = True
            __BuildControl__control2(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControlLabel1() As Label
            Dim ctrl As New Label()
            Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Port:"
            Return ctrl
        End Function

        ''' <summary>
        ''' No text, length or validator is set, so the port box starts empty and accepts any text;
        ''' a numeric range can only be enforced where the value is read.
        ''' </summary>
        Private Function __BuildControltxtPort() As TextBox
            Dim ctrl As New TextBox()
            txtPort = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPort"
            Return ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim ctrl As New Label()
            Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "IP-Adresse:"
            Return ctrl
        End Function

        Private Function __BuildControltxtIP() As TextBox
            Dim ctrl As New TextBox()
            txtIP = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtIP"
            Return ctrl
        End Function

        Private Function __BuildControlCBAuth() As CheckBox
            Dim ctrl As New CheckBox()
            ' CBAuth, CBSmart and CBAuth2 post back on every change, as CBLOptions does; CBCram
            ' and CBPlain do not.
            CBAuth = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBAuth"
            ctrl.Text = "SMTP Authentifizierung aktivieren"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Without AutoPostBack, the state of this box and CBPlain reaches the server only with the
        ''' next postback caused by another control.
        ''' </summary>
        Private Function __BuildControlCBCram() As CheckBox
            Dim ctrl As New CheckBox()
            CBCram = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBCram"
            ctrl.Text = "CRAM MD5"
            Return ctrl
        End Function

        Private Function __BuildControlCBPlain() As CheckBox
            Dim ctrl As New CheckBox()
            CBPlain = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBPlain"
            ctrl.Text = "Login Plain"
            Return ctrl
        End Function

        Private Function __BuildControlLabel3() As Label
            Dim ctrl As New Label()
            Label3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label3"
            ctrl.Text = "Benutzer:"
            Return ctrl
        End Function

        Private Function __BuildControlLabel4() As Label
            Dim ctrl As New Label()
            Label4 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label4"
            ctrl.Text = "Passwort:"
            Return ctrl
        End Function

        Private Function __BuildControltxtUser() As TextBox
            Dim ctrl As New TextBox()
            txtUser = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtUser"
            Return ctrl
        End Function

        ''' <summary>
        ''' TextMode stays at its default single-line mode; this factory sets nothing but the ID.
        ''' </summary>
        Private Function __BuildControltxtPass() As TextBox
            Dim ctrl As New TextBox()
            txtPass = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPass"
            Return ctrl
        End Function

        Private Function __BuildControlLabel5() As Label
            Dim ctrl As New Label()
            Label5 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label5"
            ctrl.Text = "Domäne:"
            Return ctrl
        End Function

        Private Function __BuildControltxtDomain() As TextBox
            Dim ctrl As New TextBox()
            txtDomain = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtDomain"
            Return ctrl
        End Function

        ''' <summary>
        ''' Checkbox that opens the smarthost part of the form; its host, port, method and login
        ''' fields follow it in render order.
        ''' </summary>
        Private Function __BuildControlCBSmart() As CheckBox
            Dim ctrl As New CheckBox()
            CBSmart = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBSmart"
            ctrl.Text = "Smarthost aktivieren"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        Private Function __BuildControlLabel6() As Label
            Dim ctrl As New Label()
            Label6 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label6"
            ctrl.Text = "Smarthost:"
            Return ctrl
        End Function

        Private Function __BuildControltxtHost() As TextBox
            Dim ctrl As New TextBox()
            txtHost = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtHost"
            Return ctrl
        End Function

        Private Function __BuildControlLabel7() As Label
            Dim ctrl As New Label()
            Label7 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label7"
            ctrl.Text = "Port:"
            Return ctrl
        End Function

        ''' <summary>
        ''' Smarthost port; the suffix 2 separates it from txtPort of the gateway section, and both
        ''' start empty.
        ''' </summary>
        Private Function __BuildControltxtPort2() As TextBox
            Dim ctrl As New TextBox()
            txtPort2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPort2"
            Return ctrl
        End Function

        ''' <summary>
        ''' Smarthost authentication toggle, rendered in the cell to the left of ddlMethode.
        ''' </summary>
        Private Function __BuildControlCBAuth2() As CheckBox
            Dim ctrl As New CheckBox()
            CBAuth2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CBAuth2"
            ctrl.Text = "SMTP Authentifizierung"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        Private Function __BuildControlLabel8() As Label
            Dim ctrl As New Label()
            Label8 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label8"
            ctrl.Text = "Methode:"
            Return ctrl
        End Function

        ''' <summary>
        ''' As with the options list, only Text is set, so SelectedValue of ddlMethode returns these
        ''' exact strings, for example CramMD5 when the second entry is chosen.
        ''' </summary>
        Private Function __BuildControl__control7() As ListItem
            Dim item As New ListItem()
            item.Text = "NoLogin"
            Return item
        End Function

        Private Function __BuildControl__control8() As ListItem
            Dim item As New ListItem()
            item.Text = "CramMD5"
            Return item
        End Function

        Private Function __BuildControl__control9() As ListItem
            Dim item As New ListItem()
            item.Text = "AuthLogin"
            Return item
        End Function

        Private Function __BuildControl__control10() As ListItem
            Dim item As New ListItem()
            item.Text = "LoginPlain"
            Return item
        End Function

        Private Function __BuildControl__control11() As ListItem
            Dim item As New ListItem()
            item.Text = "NTLM"
            Return item
        End Function

        ''' <summary>
        ''' Order fixes the indices: NoLogin 0, CramMD5 1, AuthLogin 2, LoginPlain 3, NTLM 4; a
        ''' DropDownList with no explicit selection shows index 0, NoLogin.
        ''' </summary>
        Private Sub __BuildControl__control6(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control7()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control8()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control9()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control10()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control11()
            __ctrl.Add(item5)
        End Sub

        ''' <summary>
        ''' No AutoPostBack, so a new method choice reaches the server only when a checkbox or
        ''' button posts back.
        ''' </summary>
        Private Function __BuildControlddlMethode() As DropDownList
            Dim ctrl As New DropDownList()
            ddlMethode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlMethode"
            __BuildControl__control6(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControlLabel9() As Label
            Dim ctrl As New Label()
            Label9 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label9"
            ctrl.Text = "Benutzer:"
            Return ctrl
        End Function

        ''' <summary>
        ''' Second user and password pair, for the smarthost login, kept apart from txtUser and
        ''' txtPass of the domain section.
        ''' </summary>
        Private Function __BuildControltxtUser2() As TextBox
            Dim ctrl As New TextBox()
            txtUser2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtUser2"
            Return ctrl
        End Function

        Private Function __BuildControlLabel10() As Label
            Dim ctrl As New Label()
            Label10 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label10"
            ctrl.Text = "Passwort:"
            Return ctrl
        End Function

        Private Function __BuildControltxtPass2() As TextBox
            Dim ctrl As New TextBox()
            txtPass2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtPass2"
            Return ctrl
        End Function

        ''' <summary>
        ''' Width is given as a pixel Unit: 176 pixels here and 136 for the save button.
        ''' </summary>
        Private Function __BuildControlbtnTest() As Button
            Dim ctrl As New Button()
            btnTest = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnTest"
            ctrl.Text = "SMTP Einstellungen testen"
            ctrl.Width = New Unit(176.0R, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts with no text and is rendered directly below btnTest in the same table cell.
        ''' </summary>
        Private Function __BuildControllblInfo() As Label
            Dim ctrl As New Label()
            lblInfo = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblInfo"
            Return ctrl
        End Function

        Private Function __BuildControlbtnSave() As Button
            Dim ctrl As New Button()
            btnSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSave"
            ctrl.Text = "übernehmen"
            ctrl.Width = New Unit(136.0R, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts with no text, so nothing shows until text is assigned; DarkRed only sets the
        ''' colour that text will use.
        ''' </summary>
        Private Function __BuildControllblError() As Label
            Dim ctrl As New Label()
            lblError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblError"
            ctrl.ForeColor = System.Drawing.Color.DarkRed
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills ContentPlaceHolder1 of the master page. Controls and literals are added in the
        ''' order they render, so moving a call moves that element in the HTML; the inline literals
        ''' close and open the table cells the controls sit in.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Resource literals take an offset and a length into the shared string: 0 and 804
            ' here, then 804 and 377, 1181 and 405, 1586 and 356, 1942 and 1414, each starting
            ' where the previous one ended, for example 804 + 377 = 1181. Changing the length of
            ' any slice shifts every later offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 804, True))
            Dim optionsList As CheckBoxList = __BuildControlCBLOptions()
            parser.AddParsedSubObject(optionsList)
            ' Ends the options cell and opens a two-column, top-aligned cell holding the port and
            ' IP fields.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td colspan=""2"" style=""vertical-align: top; height: 99px"">" & vbCrLf & "                            "))
            Dim portLabel As Label = __BuildControlLabel1()
            parser.AddParsedSubObject(portLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim portBox As TextBox = __BuildControltxtPort()
            parser.AddParsedSubObject(portBox)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim ipLabel As Label = __BuildControlLabel2()
            parser.AddParsedSubObject(ipLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim ipBox As TextBox = __BuildControltxtIP()
            parser.AddParsedSubObject(ipBox)
            ' Starts at 804, directly after the first slice, and supplies the markup between txtIP
            ' and CBAuth.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(804, 377, True))
            Dim authCheck As CheckBox = __BuildControlCBAuth()
            parser.AddParsedSubObject(authCheck)
            ' Closes the row holding CBAuth and opens a three-column row for the two
            ' authentication method boxes.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td colspan=""3"">" & vbCrLf & "                            "))
            Dim cramCheck As CheckBox = __BuildControlCBCram()
            parser.AddParsedSubObject(cramCheck)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim plainCheck As CheckBox = __BuildControlCBPlain()
            parser.AddParsedSubObject(plainCheck)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td colspan=""3"" style=""height: 66px"">" & vbCrLf & "                            "))
            Dim userLabel As Label = __BuildControlLabel3()
            parser.AddParsedSubObject(userLabel)
            ' Slice from 1181 for 405 characters, between the user label and the password label.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1181, 405, True))
            Dim passwordLabel As Label = __BuildControlLabel4()
            parser.AddParsedSubObject(passwordLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim userBox As TextBox = __BuildControltxtUser()
            parser.AddParsedSubObject(userBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            "))
            Dim passwordBox As TextBox = __BuildControltxtPass()
            parser.AddParsedSubObject(passwordBox)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim domainLabel As Label = __BuildControlLabel5()
            parser.AddParsedSubObject(domainLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim domainBox As TextBox = __BuildControltxtDomain()
            parser.AddParsedSubObject(domainBox)
            ' Slice from 1586 for 356 characters, between txtDomain and CBSmart, where the
            ' smarthost section begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1586, 356, True))
            Dim smartCheck As CheckBox = __BuildControlCBSmart()
            parser.AddParsedSubObject(smartCheck)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""width: 241px; height: 15px"">" & vbCrLf & "                            "))
            Dim hostLabel As Label = __BuildControlLabel6()
            parser.AddParsedSubObject(hostLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
            Dim hostBox As TextBox = __BuildControltxtHost()
            parser.AddParsedSubObject(hostBox)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td colspan=""2"" style=""height: 15px"">" & vbCrLf & "                            "))
            Dim hostPortLabel As Label = __BuildControlLabel7()
            parser.AddParsedSubObject(hostPortLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            "))
            Dim hostPortBox As TextBox = __BuildControltxtPort2()
            parser.AddParsedSubObject(hostPortBox)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""vertical-align: top; width: 241px"">" & vbCrLf & "                            "))
            Dim hostAuthCheck As CheckBox = __BuildControlCBAuth2()
            parser.AddParsedSubObject(hostAuthCheck)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td colspan=""2"">" & vbCrLf & "                            "))
            Dim methodLabel As Label = __BuildControlLabel8()
            parser.AddParsedSubObject(methodLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim methodList As DropDownList = __BuildControlddlMethode()
            parser.AddParsedSubObject(methodList)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""width: 241px; height: 18px"">" & vbCrLf & "                            "))
            Dim hostUserLabel As Label = __BuildControlLabel9()
            parser.AddParsedSubObject(hostUserLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim hostUserBox As TextBox = __BuildControltxtUser2()
            parser.AddParsedSubObject(hostUserBox)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim hostPasswordLabel As Label = __BuildControlLabel10()
            parser.AddParsedSubObject(hostPasswordLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim hostPasswordBox As TextBox = __BuildControltxtPass2()
            parser.AddParsedSubObject(hostPasswordBox)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td colspan=""2"" style=""height: 18px; text-align: center;"">" & vbCrLf & "                            "))
            Dim testButton As Button = __BuildControlbtnTest()
            parser.AddParsedSubObject(testButton)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                            "))
            Dim infoLabel As Label = __BuildControllblInfo()
            parser.AddParsedSubObject(infoLabel)
            ' Last slice, from 1942 for 1414 characters, ending at 3356; it lies between lblInfo
            ' and the save button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1942, 1414, True))
            Dim saveButton As Button = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                "))
            ' Added after the closing table tag, so errors show below the whole form rather than
            ' inside a cell.
            Dim errorLabel As Label = __BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "            </fieldset>" & vbCrLf & "            </div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The style setters for MainMenu only assign CSS class names, so the menu's look depends
        ''' on CSS rules for those names.
        ''' </summary>
        Private Sub __BuildControl__control12(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control13(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control14(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control15(ByVal __ctrl As SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control16(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        ''' <summary>
        ''' Besides the class name, this style sets Font.Strikeout to False explicitly.
        ''' </summary>
        Private Sub __BuildControl__control17(ByVal __ctrl As MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        ''' <summary>
        ''' First entry links back to this same page and is marked Selected, so StaticSelectedStyle
        ''' with class menuSelectedItem applies to it.
        ''' </summary>
        Private Function __BuildControl__control19() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/smtpout.aspx"
            item.Selected = True
            item.Text = "Proxy"
            item.Value = "Proxy"
            Return item
        End Function

        Private Function __BuildControl__control20() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Filter.aspx"
            item.Text = "Filter"
            item.Value = "Filter"
            Return item
        End Function

        Private Function __BuildControl__control21() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Whitelist.aspx"
            item.Text = "Whitelist"
            item.Value = "Whitelist"
            Return item
        End Function

        Private Function __BuildControl__control22() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Blacklist.aspx"
            item.Text = "Blacklist"
            item.Value = "Blacklist"
            Return item
        End Function

        Private Function __BuildControl__control23() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Sperrwoerter.aspx"
            item.Text = "Sperrwörter"
            item.Value = "Sperrwörter"
            Return item
        End Function

        Private Function __BuildControl__control24() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Members.aspx"
            item.Text = "Mitglieder"
            item.Value = "Mitglieder"
            Return item
        End Function

        Private Function __BuildControl__control25() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Relay.aspx"
            item.Text = "Relay"
            item.Value = "Relay"
            Return item
        End Function

        Private Function __BuildControl__control26() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/Uebermittlung.aspx"
            item.Text = "Übermittlung"
            item.Value = "Übermittlung"
            Return item
        End Function

        Private Function __BuildControl__control27() As MenuItem
            Dim item As New MenuItem()
            item.NavigateUrl = "~/SMTPOUT/DNSCache.aspx"
            item.Text = "DNS Cache"
            item.Value = "DNS Cache"
            Return item
        End Function

        ''' <summary>
        ''' Adds nine top-level entries in display order; each entry's Value equals its Text.
        ''' </summary>
        Private Sub __BuildControl__control18(ByVal __ctrl As MenuItemCollection)
            Dim item1 As MenuItem = __BuildControl__control19()
            __ctrl.Add(item1)
            Dim item2 As MenuItem = __BuildControl__control20()
            __ctrl.Add(item2)
            Dim item3 As MenuItem = __BuildControl__control21()
            __ctrl.Add(item3)
            Dim item4 As MenuItem = __BuildControl__control22()
            __ctrl.Add(item4)
            Dim item5 As MenuItem = __BuildControl__control23()
            __ctrl.Add(item5)
            Dim item6 As MenuItem = __BuildControl__control24()
            __ctrl.Add(item6)
            Dim item7 As MenuItem = __BuildControl__control25()
            __ctrl.Add(item7)
            Dim item8 As MenuItem = __BuildControl__control26()
            __ctrl.Add(item8)
            Dim item9 As MenuItem = __BuildControl__control27()
            __ctrl.Add(item9)
        End Sub

        Private Sub __BuildControl__control28(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        Private Function __BuildControlMainMenu() As Menu
            Dim ctrl As New Menu()
            MainMenu = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainMenu"
            ctrl.DynamicEnableDefaultPopOutImage = False
            ' Allows up to two pop-out levels, although every entry built here is top level.
            ctrl.MaximumDynamicDisplayLevels = 2
            ctrl.Orientation = Orientation.Horizontal
            ctrl.StaticEnableDefaultPopOutImage = False
            ' Set as a raw attribute, so the whole string, line break included, becomes the
            ' element's style: absolute position 216 pixels from the left and 40 from the top, at
            ' z-index 100.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            ' Static styles apply to the always-visible horizontal bar, dynamic styles to pop-out
            ' levels and hover within them.
            __BuildControl__control12(ctrl.StaticMenuStyle)
            __BuildControl__control13(ctrl.StaticMenuItemStyle)
            __BuildControl__control14(ctrl.DynamicHoverStyle)
            __BuildControl__control15(ctrl.DynamicMenuStyle)
            __BuildControl__control16(ctrl.StaticSelectedStyle)
            __BuildControl__control17(ctrl.DynamicMenuItemStyle)
            __BuildControl__control18(ctrl.Items)
            __BuildControl__control28(ctrl.StaticHoverStyle)
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills ContentPlaceHolder2 with a non-breaking space followed by the main menu.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    &nbsp;" & vbCrLf & "    "))
            Dim menu As Menu = __BuildControlMainMenu()
            parser.AddParsedSubObject(menu)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Sets the page up before any content exists: master page and title first, then culture,
        ''' then the two content templates keyed by placeholder ID.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As smtpout_smtpout_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            ' Same text as the selected menu entry, Proxy.
            __ctrl.Title = "Proxy"
            ' Called before the templates are registered, so any culture the page type sets up is
            ' in effect before its controls are created.
            InitializeCulture()
            ' The first argument must equal a ContentPlaceHolder ID in MasterPage.master; the
            ' builder method is only stored here and runs when the master page instantiates the
            ' template.
            AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            ' Only whitespace is added to the page itself, outside the two content templates.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters: base setup first, then the resource pointer, then the tree, then
        ''' dependencies and input validation.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must precede creation of any resource-based literal, because the offsets in
            ' __BuildControlContent1 index into this string.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Registers, for this instance, the four files wrapped once in the constructor.
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form fields, query string and cookies are checked
            ' when read, and input that looks like markup raises HttpRequestValidationException
            ' instead of reaching the page's code.
            Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed hash for this page type; the framework uses it when validating view state, so it
        ''' must stay the same between the request that renders the page and its postback.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1050462583
        End Function

        ''' <summary>
        ''' IHttpHandler entry point; it only passes the context to the base Page, which runs the
        ''' full page life cycle.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
