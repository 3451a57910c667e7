' Builds a POP3/IMAP admin page that renders inside MasterPage.master. It holds an auto-postback
' account list, a paged, sortable grid with a checkbox column, back, forward and delete links, and
' labels for time, mail count and errors. Each builder creates one control, stores it in a field
' inherited from pop3admin and returns it to __BuildControlContent1, which places it between
' literal markup. FrameworkInitialize sets the string resource before building the tree, because
' several literal blocks are sliced from it by offset and length. Shared resource and dependency
' data are loaded only by the first constructed instance.
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class admintools_pop3admin_aspx
    Inherits Global.pop3admin
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' Set once the first instance has filled the shared resource and dependency fields, so later
    ''' instances reuse them.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/AdminTools/pop3admin.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' New String(3) creates four slots, 0 to 3: the page, the master page, and the code
            ' file of each.
            Dim dependencies As String() = New String(3) {}
            dependencies(0) = "~/AdminTools/pop3admin.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/AdminTools/pop3admin.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' The value is in seconds, so 30000000 is about 347 days. Unlike the block above, it is
        ' set on every instance.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    Private Function __BuildControlLBAccounts() As ListBox
        Dim listBox As New ListBox()
        ' Storing the list in the inherited field gives pop3admin code access to it. AutoPostBack
        ' posts the form as soon as the selection changes.
        LBAccounts = listBox
        listBox.TemplateControl = Me
        listBox.ApplyStyleSheetSkin(Me)
        listBox.ID = "LBAccounts"
        listBox.AutoPostBack = True
        listBox.Height = New Unit(536.0R, UnitType.Pixel)
        listBox.Width = New Unit(120.0R, UnitType.Pixel)
        Return listBox
    End Function

    Private Function __BuildControlEmptyDataLabel() As Label
        Dim label As New Label()
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        ' The Text "Label" does not survive. Label treats a lone literal child as its text, so the
        ' empty-grid message comes from the literal added below.
        label.ID = "Label10"
        label.Text = "Label"
        Dim parser As IParserAccessor = label
        parser.AddParsedSubObject(New LiteralControl("Sie haben keine neuen Emails"))
        Return label
    End Function

    ''' <summary>
    ''' Body of the grid's empty state: the label wrapped in whitespace literals. It is instantiated
    ''' only when the grid binds no rows.
    ''' </summary>
    Private Sub __BuildControlEmptyDataTemplate(ByVal ctrl As Control)
        Dim emptyLabel As Label
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        emptyLabel = __BuildControlEmptyDataLabel()
        parser.AddParsedSubObject(emptyLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    Private Sub __BuildControlRowStyle(ByVal ctrl As TableItemStyle)
        ctrl.CssClass = "row1"
        ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    Private Function __BuildControlCheck() As CheckBox
        Dim checkBox As New CheckBox()
        checkBox.TemplateControl = Me
        checkBox.ApplyStyleSheetSkin(Me)
        checkBox.ID = "Check"
        Return checkBox
    End Function

    ''' <summary>
    ''' This runs once per data row, so each row gets its own CheckBox with ID "Check". The row's
    ''' naming container keeps the repeated ID unique.
    ''' </summary>
    Private Sub __BuildControlCheckTemplate(ByVal ctrl As Control)
        Dim checkBox As CheckBox
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        checkBox = __BuildControlCheck()
        parser.AddParsedSubObject(checkBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    Private Function __BuildControlCheckField() As TemplateField
        Dim field As New TemplateField()
        ' Nothing is passed as the extraction method, so the checkbox state is not read back
        ' through two-way binding.
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlCheckTemplate), Nothing)
        Return field
    End Function

    ''' <summary>
    ''' Only this template column is declared. AutoGenerateColumns is left at its default, so bound
    ''' data columns appear after it.
    ''' </summary>
    Private Sub __BuildControlColumns(ByVal ctrl As DataControlFieldCollection)
        Dim field As TemplateField = __BuildControlCheckField()
        ctrl.Add(field)
    End Sub

    Private Sub __BuildControlHeaderStyle(ByVal ctrl As TableItemStyle)
        ctrl.CssClass = "grid-header"
        ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    Private Sub __BuildControlPagerStyle(ByVal ctrl As TableItemStyle)
        ctrl.Font.Size = FontUnit.Small
    End Sub

    Private Function __BuildControlGVAdmin() As GridView
        Dim grid As New GridView()
        GVAdmin = grid
        grid.TemplateControl = Me
        grid.ApplyStyleSheetSkin(Me)
        ' Only a builder is stored here; the empty template's controls are created later, when the
        ' grid needs them.
        grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlEmptyDataTemplate))
        grid.ID = "GVAdmin"
        grid.AllowSorting = True
        grid.BorderColor = Color.White
        grid.BorderStyle = BorderStyle.None
        grid.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        grid.CellPadding = 2
        ' With paging enabled, rows are split 20 per page; for example, 45 rows give pages of 20,
        ' 20 and 5.
        grid.PageSize = 20
        grid.Width = New Unit(90.0R, UnitType.Percentage)
        grid.AllowPaging = True
        grid.Font.Size = FontUnit.XSmall
        ' These helpers change the grid's existing style objects in place instead of assigning new
        ' ones.
        __BuildControlRowStyle(grid.RowStyle)
        __BuildControlColumns(grid.Columns)
        __BuildControlHeaderStyle(grid.HeaderStyle)
        __BuildControlPagerStyle(grid.PagerStyle)
        Return grid
    End Function

    Private Function __BuildControlLBBack() As LinkButton
        Dim link As New LinkButton()
        LBBack = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "LBBack"
        Dim parser As IParserAccessor = link
        ' LinkButton takes a lone literal child as its Text, just as Label does.
        parser.AddParsedSubObject(New LiteralControl("zurück"))
        Return link
    End Function

    Private Function __BuildControlLBVor() As LinkButton
        Dim link As New LinkButton()
        LBVor = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "LBVor"
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("vor"))
        Return link
    End Function

    Private Function __BuildControlbtnDelete() As LinkButton
        Dim link As New LinkButton()
        btnDelete = link
        link.TemplateControl = Me
        link.ApplyStyleSheetSkin(Me)
        link.ID = "btnDelete"
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("Delete Mail"))
        Return link
    End Function

    Private Function __BuildControllblTime() As Label
        Dim label As New Label()
        lblTime = label
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblTime"
        label.ForeColor = Color.RoyalBlue
        Return label
    End Function

    Private Function __BuildControllblMails() As Label
        Dim label As New Label()
        lblMails = label
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblMails"
        label.ForeColor = Color.RoyalBlue
        Return label
    End Function

    Private Function __BuildControllblerror() As Label
        Dim label As New Label()
        lblerror = label
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblerror"
        label.ForeColor = Color.DarkRed
        Return label
    End Function

    Private Sub __BuildControlContent1(ByVal ctrl As Control)
        Dim accountsList As ListBox
        Dim adminGrid As GridView
        Dim backLink, forwardLink, deleteLink As LinkButton
        Dim timeLabel, mailsLabel, errorLabel As Label
        Dim parser As IParserAccessor = ctrl
        ' The resource offsets chain together: 3632+706=4338, 4338+888=5226 and 5226+2286=7512.
        ' The three slices are therefore consecutive regions, read in the order the markup
        ' appears.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3632, 706, True))
        accountsList = __BuildControlLBAccounts()
        parser.AddParsedSubObject(accountsList)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    </td>" & vbCrLf & "                    " & vbCrLf & "                   " & vbCrLf & "               <td colspan=""3"" style=""height: 580px; vertical-align: top;"" >" & vbCrLf & "                   &nbsp; &nbsp;&nbsp; &nbsp; &nbsp;" & vbCrLf & "                   "))
        adminGrid = __BuildControlGVAdmin()
        parser.AddParsedSubObject(adminGrid)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   "))
        backLink = __BuildControlLBBack()
        parser.AddParsedSubObject(backLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   &nbsp;"))
        forwardLink = __BuildControlLBVor()
        parser.AddParsedSubObject(forwardLink)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4338, 888, True))
        deleteLink = __BuildControlbtnDelete()
        parser.AddParsedSubObject(deleteLink)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5226, 2286, True))
        timeLabel = __BuildControllblTime()
        parser.AddParsedSubObject(timeLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                    "))
        mailsLabel = __BuildControllblMails()
        parser.AddParsedSubObject(mailsLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp;&nbsp;<br />" & vbCrLf & "                    "))
        errorLabel = __BuildControllblerror()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "      </div >" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    Private Sub __BuildControlTree(ByVal ctrl As admintools_pop3admin_aspx)
        ' This has to be set here, because a page accepts a MasterPageFile only up to PreInit;
        ' setting it later throws.
        ctrl.MasterPageFile = "~/MasterPage.master"
        ctrl.Title = "pop3/imap Admin"
        Me.InitializeCulture()
        ' Content for ContentPlaceHolder1 is deferred. The builder calls __BuildControlContent1
        ' only when the master instantiates that placeholder.
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As IParserAccessor = ctrl
        ' Only whitespace is added directly to the page; all visible markup arrives through the
        ' content template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' This marks the request collections for validation, so potentially dangerous posted
        ' values raise an error when they are first read.
        Me.Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return 883081740
    End Function

    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
