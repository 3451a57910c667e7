' Builds the control tree of the page at ~/SMTPOUT/Uebermittlung.aspx on top of the
' SMTPOUT_Uebermittlung code-behind class. The constructor fills shared fields once per type.
' FrameworkInitialize then points the page at its string resource, calls __BuildControlTree,
' registers file dependencies and validates request input. __BuildControlTree names the master
' page and registers two content templates: Content1 builds the horizontal navigation menu from
' the small style and item builders, and Content2 lays out four labelled text boxes and a save
' button between literal HTML. Each builder assigns its new control to the matching base-class
' field, so code-behind handlers work on these instances.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    '''<summary>
    '''smtpout_uebermittlung_aspx class.
    '''</summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class smtpout_uebermittlung_aspx
        Inherits Global.SMTPOUT_Uebermittlung

        ''' <summary>
        ''' Shared across every instance: the first constructor call reads the string resource and
        ''' wraps the dependency list, and later instances reuse both through these fields instead
        ''' of reading them again.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/SMTPOUT/Uebermittlung.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(3) makes four slots, indices 0 to 3: the page markup, the master page
                ' and its code file, and this page's code file; a change to any of them counts as
                ' a change to the compiled page.
                Dim dependencies As String() = New String(3) {}
                dependencies(0) = "~/SMTPOUT/Uebermittlung.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SMTPOUT/Uebermittlung.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False turns off automatic wiring of Page_ methods by name; Page_Load in the code-behind
        ''' still runs because it is attached with a Handles clause.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The six style builders from here to control7 each receive one style object of MainMenu
        ''' and only set CSS classes, so the look comes from the stylesheet; __BuildControlMainMenu
        ''' decides which style each one fills.
        ''' </summary>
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

        ''' <summary>
        ''' Each of control9 to control17 returns a fresh top-level MenuItem whose NavigateUrl is an
        ''' app-relative page under ~/SMTPOUT and whose Text and Value match, so each entry renders
        ''' as a plain link to its page.
        ''' </summary>
        Private Function __BuildControl__control9() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/smtpout.aspx"
            __ctrl.Text = "Proxy"
            __ctrl.Value = "Proxy"
            Return __ctrl
        End Function

        Private Function __BuildControl__control10() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Filter.aspx"
            __ctrl.Text = "Filter"
            __ctrl.Value = "Filter"
            Return __ctrl
        End Function

        Private Function __BuildControl__control11() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Whitelist.aspx"
            __ctrl.Text = "Whitelist"
            __ctrl.Value = "Whitelist"
            Return __ctrl
        End Function

        Private Function __BuildControl__control12() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Blacklist.aspx"
            __ctrl.Text = "Blacklist"
            __ctrl.Value = "Blacklist"
            Return __ctrl
        End Function

        Private Function __BuildControl__control13() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Sperrwoerter.aspx"
            __ctrl.Text = "Sperrwörter"
            __ctrl.Value = "Sperrwörter"
            Return __ctrl
        End Function

        Private Function __BuildControl__control14() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Members.aspx"
            __ctrl.Text = "Mitglieder"
            __ctrl.Value = "Mitglieder"
            Return __ctrl
        End Function

        Private Function __BuildControl__control15() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Relay.aspx"
            __ctrl.Text = "Relay"
            __ctrl.Value = "Relay"
            Return __ctrl
        End Function

        Private Function __BuildControl__control16() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/Uebermittlung.aspx"
            ' Selected marks this page's own entry, which MainMenu then draws with
            ' StaticSelectedStyle, the menuSelectedItem class set by control6.
            __ctrl.Selected = True
            __ctrl.Text = "Übermittlung"
            __ctrl.Value = "Übermittlung"
            Return __ctrl
        End Function

        Private Function __BuildControl__control17() As MenuItem
            Dim __ctrl As New MenuItem()
            __ctrl.NavigateUrl = "~/SMTPOUT/DNSCache.aspx"
            __ctrl.Text = "DNS Cache"
            __ctrl.Value = "DNS Cache"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Add order is display order: with Orientation.Horizontal the nine entries run left to
        ''' right from Proxy to DNS Cache, so a new page goes in by adding its builder call at the
        ''' wanted position here.
        ''' </summary>
        Private Sub __BuildControl__control8(ByVal __ctrl As MenuItemCollection)
            Dim proxyItem As MenuItem = Me.__BuildControl__control9()
            __ctrl.Add(proxyItem)
            Dim filterItem As MenuItem = Me.__BuildControl__control10()
            __ctrl.Add(filterItem)
            Dim whitelistItem As MenuItem = Me.__BuildControl__control11()
            __ctrl.Add(whitelistItem)
            Dim blacklistItem As MenuItem = Me.__BuildControl__control12()
            __ctrl.Add(blacklistItem)
            Dim blockedWordsItem As MenuItem = Me.__BuildControl__control13()
            __ctrl.Add(blockedWordsItem)
            Dim membersItem As MenuItem = Me.__BuildControl__control14()
            __ctrl.Add(membersItem)
            Dim relayItem As MenuItem = Me.__BuildControl__control15()
            __ctrl.Add(relayItem)
            Dim transmissionItem As MenuItem = Me.__BuildControl__control16()
            __ctrl.Add(transmissionItem)
            Dim dnsCacheItem As MenuItem = Me.__BuildControl__control17()
            __ctrl.Add(dnsCacheItem)
        End Sub

        Private Sub __BuildControl__control18(ByVal __ctrl As Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        Private Function __BuildControlMainMenu() As Menu
            Dim __ctrl As New Menu()
            Me.MainMenu = __ctrl
            __ctrl.TemplateControl = Me
            ' The skin is applied before the ID and explicit properties, so values set below take
            ' precedence over any theme skin.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "MainMenu"
            __ctrl.DynamicEnableDefaultPopOutImage = False
            ' Up to two levels of dynamic pop-out menus are allowed, though every item added here
            ' is top-level with no children.
            __ctrl.MaximumDynamicDisplayLevels = 2
            __ctrl.Orientation = Orientation.Horizontal
            __ctrl.StaticEnableDefaultPopOutImage = False
            ' Written as a raw style attribute, this places the menu absolutely at 216px from the
            ' left and 40px from the top with z-index 100; the embedded line break stays inside
            ' the attribute value.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            Me.__BuildControl__control2(__ctrl.StaticMenuStyle)
            Me.__BuildControl__control3(__ctrl.StaticMenuItemStyle)
            Me.__BuildControl__control4(__ctrl.DynamicHoverStyle)
            Me.__BuildControl__control5(__ctrl.DynamicMenuStyle)
            Me.__BuildControl__control6(__ctrl.StaticSelectedStyle)
            Me.__BuildControl__control7(__ctrl.DynamicMenuItemStyle)
            Me.__BuildControl__control8(__ctrl.Items)
            Me.__BuildControl__control18(__ctrl.StaticHoverStyle)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Template body for ContentPlaceHolder2: an inline script block with an empty CDATA
        ''' section, then MainMenu, then a line break, added in that order because
        ''' AddParsedSubObject appends children and they render in sequence.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim menuControl As Menu
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<script language=""javascript"" type=""text/javascript"">" & vbCrLf & "// <!CDATA[" & vbCrLf & vbCrLf & vbCrLf & "// ]]>" & vbCrLf & "</script>" & vbCrLf & vbCrLf & "    "))
            menuControl = Me.__BuildControlMainMenu()
            parser.AddParsedSubObject(menuControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Label and text box builders share one pattern: create the control, bind it to the
        ''' base-class field, attach this page as TemplateControl, apply the skin, then set the ID
        ''' and any text.
        ''' </summary>
        Private Function __BuildControlLabel1() As Label
            Dim __ctrl As New Label()
            Me.Label1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label1"
            __ctrl.Text = "Wiederholungsintervall (Minuten):"
            Return __ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim __ctrl As New Label()
            Me.Label2 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label2"
            __ctrl.Text = "Anzahl der Versuche:"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The four text boxes get no initial text; Page_Load fills them from the stored
        ''' configuration on the first request, and btnSave_Click reads them back.
        ''' </summary>
        Private Function __BuildControltxtMins() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtMins = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtMins"
            Return __ctrl
        End Function

        Private Function __BuildControltxtAttempt() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtAttempt = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtAttempt"
            Return __ctrl
        End Function

        Private Function __BuildControlLabel3() As Label
            Dim __ctrl As New Label()
            Me.Label3 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label3"
            __ctrl.Text = "Nach wieviel Stunden neu versuchen:"
            Return __ctrl
        End Function

        Private Function __BuildControlLabel4() As Label
            Dim __ctrl As New Label()
            Me.Label4 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label4"
            __ctrl.Text = "Anzahl der globalen Versuche:"
            Return __ctrl
        End Function

        Private Function __BuildControltxtHours() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtHours = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtHours"
            Return __ctrl
        End Function

        Private Function __BuildControltxtGlobalAttempt() As TextBox
            Dim __ctrl As New TextBox()
            Me.txtGlobalAttempt = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtGlobalAttempt"
            Return __ctrl
        End Function

        ''' <summary>
        ''' btnSave_Click in the code-behind is attached through a Handles clause on the btnSave
        ''' field, so assigning the field here is what connects the click.
        ''' </summary>
        Private Function __BuildControlbtnSave() As Button
            Dim __ctrl As New Button()
            Me.btnSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnSave"
            __ctrl.Text = "übernehmen"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Template body for ContentPlaceHolder1, building a two-row grid by hand: labels side by
        ''' side, a line break, then their text boxes below, with runs of non-breaking spaces
        ''' pushing the second column right. Label1 sits over txtMins and Label2 over txtAttempt;
        ''' after a horizontal rule, Label3 sits over txtHours and Label4 over txtGlobalAttempt.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As Control)
            Dim label1Control, label2Control As Label
            Dim minsControl, attemptControl As TextBox
            Dim label3Control, label4Control As Label
            Dim hoursControl, globalAttemptControl As TextBox
            Dim saveControl As Button
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The opening 531 characters of markup come from the page's string resource at offset
            ' 0 rather than an inline string; this works only after FrameworkInitialize has called
            ' SetStringResourcePointer.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 531, False))
            label1Control = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(label1Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                "))
            label2Control = Me.__BuildControlLabel2()
            parser.AddParsedSubObject(label2Control)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                "))
            minsControl = Me.__BuildControltxtMins()
            parser.AddParsedSubObject(minsControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                &nbsp;" & vbCrLf & "                "))
            attemptControl = Me.__BuildControltxtAttempt()
            parser.AddParsedSubObject(attemptControl)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <br />" & vbCrLf & "                <br />" & vbCrLf & "                <br />" & vbCrLf & "                <hr id=""HR1"" size=""1"" style=""width: 100%; height: 1px"" width=""500"" onclick=""return HR1_onclick()"" />" & vbCrLf & "                &nbsp;<br />" & vbCrLf & "                "))
            label3Control = Me.__BuildControlLabel3()
            parser.AddParsedSubObject(label3Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                "))
            label4Control = Me.__BuildControlLabel4()
            parser.AddParsedSubObject(label4Control)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                "))
            hoursControl = Me.__BuildControltxtHours()
            parser.AddParsedSubObject(hoursControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                "))
            globalAttemptControl = Me.__BuildControltxtGlobalAttempt()
            parser.AddParsedSubObject(globalAttemptControl)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <hr id=""Hr2"" size=""1"" style=""width: 100%; height: 1px"" width=""500"" onclick=""return HR1_onclick()"" />" & vbCrLf & "                &nbsp;<br />" & vbCrLf & "                "))
            saveControl = Me.__BuildControlbtnSave()
            parser.AddParsedSubObject(saveControl)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                <br />" & vbCrLf & "                </div>" & vbCrLf & "            </fieldset>" & vbCrLf & "            </div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Called once from FrameworkInitialize, before PreInit, so setting MasterPageFile and
        ''' registering the templates here lets the master page place Content1 and Content2; the
        ''' template names must match ContentPlaceHolder IDs in ~/MasterPage.master.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As smtpout_uebermittlung_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Untitled Page"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The page's own top-level children are only whitespace literals; with a master page
            ' set, visible content comes from the two templates.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters: the string resource pointer must be in place before any resource-based
        ''' literal is created, the tree is built next, then dependencies are attached, and
        ''' ValidateInput last marks form, query string and cookie values for validation when they
        ''' are later read.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed number identifying this page type's control layout, which the page
        ''' framework uses in view state handling.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1296566765
        End Function

        ''' <summary>
        ''' Only forwards to the base implementation, which runs the page life cycle for the
        ''' request.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
