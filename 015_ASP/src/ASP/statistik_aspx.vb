' Builds the Statistik page on top of its base class. It creates a radio list for inbound or
' outbound, a user list box, two hidden charts, interval and mode drop-downs and an error label,
' and places them in the master page's first content placeholder between stored markup chunks.
' FrameworkInitialize sets the order: it points the page at the shared string resource, builds the
' control tree, then attaches file dependencies. The first constructed instance fills the shared
' resource and dependency fields, and later instances reuse them. Each builder stores its control
' in the inherited field of the same name so base-class code can reach it.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class statistik_aspx
        Inherits Global.Statistik
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Guards the one-time setup in the constructor; once True, later instances skip reading
        ''' the resource and building the dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource, read once and later passed to SetStringResourcePointer
        ''' so the resource-based literals can take markup from it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the four dependency paths, added to every instance in
        ''' FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Statistik.aspx"
            If (statistik_aspx.__initialized = False) Then
                statistik_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies() As String
                ' ReDim with upper bound 3 gives four slots, indexes 0 to 3, one for each path
                ' below: the page, the master page and each code file.
                ReDim dependencies(3)
                dependencies(0) = "~/Statistik.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/Statistik.aspx.vb"
                statistik_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                statistik_aspx.__initialized = True
            End If
            ' Runs on every construction, not only the first, and sets the script timeout to
            ' 30,000,000 seconds.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not bound by their method names, so
        ''' events reach code only through explicit wiring.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Inbound is the preselected item with value "0" and Outbound carries "1", so RBLtype's
        ''' selected value is "0" on first display.
        ''' </summary>
        Private Function __BuildControl__control3() As ListItem
            Dim item As ListItem = New ListItem()
            item.Selected = True
            item.Value = "0"
            item.Text = "Inbound"
            Return item
        End Function

        Private Function __BuildControl__control4() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "1"
            item.Text = "Outbound"
            Return item
        End Function

        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control3()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control4()
            __ctrl.Add(item2)
        End Sub

        Private Function __BuildControlRBLtype() As RadioButtonList
            Dim ctrl As RadioButtonList = New RadioButtonList()
            ' Storing the control in the inherited field before configuring it lets base-class
            ' code use RBLtype; every builder below does the same.
            Me.RBLtype = ctrl
            ctrl.TemplateControl = Me
            ' The skin is applied before ID and the explicit settings, so the property values set
            ' below take precedence over skin values.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RBLtype"
            ' AutoPostBack makes each change of selection submit the form, as it does for LBUser,
            ' ddlIntervall and ddlMode.
            ctrl.AutoPostBack = True
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ctrl.Width = New Unit(160.0R, UnitType.Pixel)
            ctrl.Height = New Unit(1.0R, UnitType.Pixel)
            ' Items are added after the control is configured; the order of Add decides display
            ' order, Inbound then Outbound.
            Me.__BuildControl__control2(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControlLBUser() As ListBox
            Dim ctrl As ListBox = New ListBox()
            Me.LBUser = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LBUser"
            ctrl.Font.Bold = False
            ctrl.Font.Size = FontUnit.Small
            ctrl.ForeColor = System.Drawing.Color.RoyalBlue
            ctrl.Height = New Unit(240.0R, UnitType.Pixel)
            ctrl.Width = New Unit(248.0R, UnitType.Pixel)
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        Private Function __BuildControlChart() As Visendo.WebControls.WebChart
            Dim ctrl As Visendo.WebControls.WebChart = New Visendo.WebControls.WebChart()
            Me.Chart = ctrl
            CType(ctrl, Control).TemplateControl = Me
            CType(ctrl, Control).ApplyStyleSheetSkin(Me)
            CType(ctrl, Control).ID = "Chart"
            ' These are plain strings that equal the IDs of Label1 and Label2, built further down;
            ' nothing in this method links them to those controls.
            ctrl.LabelAlternate = "Label1"
            ctrl.LabelPrimary = "Label2"
            ctrl.Type = Visendo.WebControls.WebChart.ChartType.Bar
            ctrl.ShowValues = True
            ' Both charts start hidden, so they render only if they are made visible later in the
            ' page life cycle.
            CType(ctrl, Control).Visible = False
            Return ctrl
        End Function

        Private Function __BuildControlChart2() As Visendo.WebControls.WebChart
            Dim ctrl As Visendo.WebControls.WebChart = New Visendo.WebControls.WebChart()
            Me.Chart2 = ctrl
            CType(ctrl, Control).TemplateControl = Me
            CType(ctrl, Control).ApplyStyleSheetSkin(Me)
            CType(ctrl, Control).ID = "Chart2"
            CType(ctrl, WebControl).Width = New Unit(1232.0R, UnitType.Pixel)
            CType(ctrl, Control).Visible = False
            CType(ctrl, WebControl).Height = New Unit(40.0R, UnitType.Pixel)
            Return ctrl
        End Function

        Private Function __BuildControlLabel1() As Label
            Dim ctrl As Label = New Label()
            Me.Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Intervall:"
            Return ctrl
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim ctrl As Label = New Label()
            Me.Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "Modus:"
            Return ctrl
        End Function

        ''' <summary>
        ''' The interval items set only Text. An unset ListItem.Value returns the Text, so
        ''' ddlIntervall's selected value is, for example, "heute" or "gesamt". With nothing
        ''' preselected, the first item, "heute", shows as selected.
        ''' </summary>
        Private Function __BuildControl__control6() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "heute"
            Return item
        End Function

        Private Function __BuildControl__control7() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "diese Woche"
            Return item
        End Function

        Private Function __BuildControl__control8() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "diesen Monat"
            Return item
        End Function

        Private Function __BuildControl__control9() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "dieses Jahr"
            Return item
        End Function

        Private Function __BuildControl__control10() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "gesamt"
            Return item
        End Function

        Private Sub __BuildControl__control5(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control6()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control7()
            __ctrl.Add(item2)
            Dim item3 As ListItem = Me.__BuildControl__control8()
            __ctrl.Add(item3)
            Dim item4 As ListItem = Me.__BuildControl__control9()
            __ctrl.Add(item4)
            Dim item5 As ListItem = Me.__BuildControl__control10()
            __ctrl.Add(item5)
        End Sub

        Private Function __BuildControlddlIntervall() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlIntervall = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlIntervall"
            ctrl.AutoPostBack = True
            Me.__BuildControl__control5(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' As with the interval items, the two mode items have no Value, so the selected value
        ''' equals the displayed text, such as "Spam- und Gesamtanzahl".
        ''' </summary>
        Private Function __BuildControl__control12() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Spam- und Gesamtanzahl"
            Return item
        End Function

        Private Function __BuildControl__control13() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Spam- und Gesamtgröße"
            Return item
        End Function

        Private Sub __BuildControl__control11(ByVal __ctrl As ListItemCollection)
            Dim item1 As ListItem = Me.__BuildControl__control12()
            __ctrl.Add(item1)
            Dim item2 As ListItem = Me.__BuildControl__control13()
            __ctrl.Add(item2)
        End Sub

        Private Function __BuildControlddlMode() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlMode = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlMode"
            ctrl.AutoPostBack = True
            Me.__BuildControl__control11(ctrl.Items)
            Return ctrl
        End Function

        Private Function __BuildControllblerror() As Label
            Dim ctrl As Label = New Label()
            Me.lblerror = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblerror"
            ctrl.ForeColor = System.Drawing.Color.DarkRed
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the content for ContentPlaceHolder1. The order of AddParsedSubObject calls is the
        ''' render order, so moving a call moves that control or markup on the page.
        ''' </summary>
        Private Sub __BuildControlContent3(ByVal __ctrl As Control)
            Dim typeList As RadioButtonList
            Dim userList As ListBox
            Dim chart1Ctrl As Visendo.WebControls.WebChart
            Dim chart2Ctrl As Visendo.WebControls.WebChart
            Dim label1Ctrl As Label
            Dim label2Ctrl As Label
            Dim intervallList As DropDownList
            Dim modeList As DropDownList
            Dim errorLabel As Label
            Dim parser As IParserAccessor = __ctrl
            ' Resource-based literals take consecutive slices of the string resource: 0+561 ends
            ' at 561, 561+338 at 899, 899+313 at 1212, 1212+276 at 1488, then 270 more from 1488.
            ' Each start equals the previous start plus length, so no markup is skipped or
            ' repeated.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 561, True))
            typeList = Me.__BuildControlRBLtype()
            parser.AddParsedSubObject(typeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            userList = Me.__BuildControlLBUser()
            parser.AddParsedSubObject(userList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;"))
            chart1Ctrl = Me.__BuildControlChart()
            parser.AddParsedSubObject(chart1Ctrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(561, 338, True))
            chart2Ctrl = Me.__BuildControlChart2()
            parser.AddParsedSubObject(chart2Ctrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(899, 313, True))
            label1Ctrl = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(label1Ctrl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1212, 276, True))
            label2Ctrl = Me.__BuildControlLabel2()
            parser.AddParsedSubObject(label2Ctrl)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                                        "))
            intervallList = Me.__BuildControlddlIntervall()
            parser.AddParsedSubObject(intervallList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp;" & vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                                        "))
            modeList = Me.__BuildControlddlMode()
            parser.AddParsedSubObject(modeList)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1488, 270, True))
            errorLabel = Me.__BuildControllblerror()
            parser.AddParsedSubObject(errorLabel)
            ' This last literal ends with closing div and fieldset tags, so anything meant to sit
            ' after lblerror inside them must be added before it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               " & vbCrLf & "            </div>" & vbCrLf & "           " & vbCrLf & "            </fieldset>" & vbCrLf & "            </div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' Content for ContentPlaceHolder2 is only a line break and a non-breaking space.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    &nbsp;"))
        End Sub

        Private Sub __BuildControlTree(ByVal __ctrl As statistik_aspx)
            ' MasterPageFile and Title are set while the tree is built, before the content
            ' templates are registered.
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Statistik"
            ' InitializeCulture is called here, ahead of registering the content templates.
            Me.InitializeCulture()
            ' Content is registered as templates keyed by placeholder ID; the build methods run
            ' when the templates are instantiated, not at this call.
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent3)))
            Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            ' These whitespace literals are the only direct children of the page outside the two
            ' content templates.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The resource pointer is set before the tree is built, because the resource-based
            ' literals in the content builder read their markup from it.
            Me.SetStringResourcePointer(statistik_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(statistik_aspx.__fileDependencies)
            ' ValidateInput switches on checking of request input such as form and query string
            ' values, applied when those collections are read.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed constant, so every instance of this page reports the same value.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1464120752
        End Function

        ''' <summary>
        ''' Passes the request straight to the base page, which runs the page life cycle, including
        ''' FrameworkInitialize.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
