' Builds the connection-test page for ~/AdminTools/connection.aspx in code, on top of the
' connection class whose click handlers drive the tests. The constructor loads the shared string
' resource and file dependencies once per type. FrameworkInitialize then points the page at that
' resource, builds the control tree and registers the dependencies. The tree hands the master page
' a template for ContentPlaceHolder1. That template places a type drop-down, two test buttons, a
' multi-line output box and an error label between slices of static markup, and each builder
' stores its control in the field the handlers read.
Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class admintools_connection_aspx
        Inherits Global.connection
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Guards the one-time setup of the two shared fields below; it is set last in the
        ''' constructor, so it only reads True once both are assigned.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/AdminTools/connection.aspx"
            ' Only the first instance reads the resource and wraps the dependency list; later
            ' instances reuse the shared results.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(3) allocates four slots, indices 0 to 3, one for each file whose
                ' change makes the page stale.
                Dim dependencies As String() = New String(3) {}
                dependencies(0) = "~/AdminTools/connection.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/AdminTools/connection.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so this very large value keeps long or hanging server
            ' tests from being ended by the default request time limit.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops the framework from wiring Page_Load-style methods by name, so
        ''' handlers must be attached explicitly, as the Handles clauses in connection do.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function __BuildControl__control3() As System.Web.UI.WebControls.ListItem
            Dim item As New System.Web.UI.WebControls.ListItem()
            item.Text = "Inbound"
            Return item
        End Function

        Private Function __BuildControl__control4() As System.Web.UI.WebControls.ListItem
            Dim item As New System.Web.UI.WebControls.ListItem()
            item.Text = "Outbound"
            Return item
        End Function

        ''' <summary>
        ''' Inbound is added before Outbound, and that order matters because btnSMTPTest_Click
        ''' treats SelectedIndex 0 as the inbound server.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)
            Dim inboundItem As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control3()
            __ctrl.Add(inboundItem)
            Dim outboundItem As System.Web.UI.WebControls.ListItem = Me.__BuildControl__control4()
            __ctrl.Add(outboundItem)
        End Sub

        ''' <summary>
        ''' The field is assigned before the control is configured, so the code-behind reaches this
        ''' same instance; the button, text box and label builders follow the same pattern.
        ''' </summary>
        Private Function __BuildControlddltype() As System.Web.UI.WebControls.DropDownList
            Dim __ctrl As New System.Web.UI.WebControls.DropDownList()
            Me.ddltype = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ddltype"
            __ctrl.Width = New System.Web.UI.WebControls.Unit(112.0R, System.Web.UI.WebControls.UnitType.Pixel)
            Me.__BuildControl__control2(__ctrl.Items)
            Return __ctrl
        End Function

        Private Function __BuildControlbtnSMTPTest() As System.Web.UI.WebControls.Button
            Dim __ctrl As New System.Web.UI.WebControls.Button()
            Me.btnSMTPTest = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnSMTPTest"
            __ctrl.Text = "SMTP Test"
            Return __ctrl
        End Function

        Private Function __BuildControlbtnPOPTest() As System.Web.UI.WebControls.Button
            Dim __ctrl As New System.Web.UI.WebControls.Button()
            Me.btnPOPTest = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnPOPTest"
            __ctrl.Text = "POP3/IMAP Test"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The output box is multi-line because the tests append several lines per run.
        ''' </summary>
        Private Function __BuildControltxtAusgabe() As System.Web.UI.WebControls.TextBox
            Dim __ctrl As New System.Web.UI.WebControls.TextBox()
            Me.txtAusgabe = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtAusgabe"
            __ctrl.Height = New System.Web.UI.WebControls.Unit(504.0R, System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine
            __ctrl.Width = New System.Web.UI.WebControls.Unit(944.0R, System.Web.UI.WebControls.UnitType.Pixel)
            Return __ctrl
        End Function

        Private Function __BuildControllblError() As System.Web.UI.WebControls.Label
            Dim __ctrl As New System.Web.UI.WebControls.Label()
            Me.lblError = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblError"
            __ctrl.ForeColor = System.Drawing.Color.DarkRed
            Return __ctrl
        End Function

        ''' <summary>
        ''' Runs only when the master page instantiates ContentPlaceHolder1, and the order of
        ''' AddParsedSubObject calls is the render order of the markup and controls.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim typeList As System.Web.UI.WebControls.DropDownList
            Dim smtpButton As System.Web.UI.WebControls.Button
            Dim popButton As System.Web.UI.WebControls.Button
            Dim outputBox As System.Web.UI.WebControls.TextBox
            Dim errorLabel As System.Web.UI.WebControls.Label
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' The resource slices are contiguous: 0 plus 634 gives the next offset 634, 634 plus
            ' 406 gives 1040, and the last slice ends at 1336, so the offsets must stay in step
            ' with the resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 634, True))
            typeList = Me.__BuildControlddltype()
            parser.AddParsedSubObject(typeList)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(634, 406, True))
            smtpButton = Me.__BuildControlbtnSMTPTest()
            parser.AddParsedSubObject(smtpButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            popButton = Me.__BuildControlbtnPOPTest()
            parser.AddParsedSubObject(popButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1040, 296, True))
            outputBox = Me.__BuildControltxtAusgabe()
            parser.AddParsedSubObject(outputBox)
            ' This literal closes the table cell that holds the output box and ends the table
            ' before the error label.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        "))
            errorLabel = Me.__BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        Private Sub __BuildControlTree(ByVal __ctrl As admintools_connection_aspx)
            ' The master page is set during tree building, before the page's init phase, because
            ' it can't be changed once PreInit has passed.
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Verbindungstest"
            Me.InitializeCulture()
            ' Only a delegate is registered here; __BuildControlContent1 runs later, when the
            ' placeholder builds its content.
            Me.AddContentTemplate("ContentPlaceHolder1", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' The resource pointer has to be set before __BuildControlTree, because
        ''' CreateResourceBasedLiteralControl reads its slices from that resource.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Marks the request's form, query string and cookies for validation of potentially
            ' dangerous input when they are read.
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return 1963155495
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
