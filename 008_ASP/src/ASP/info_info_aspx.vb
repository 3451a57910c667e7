' Builds the server-side control tree for an information page: version labels with their value
' labels, a paged grid of available updates with a checkbox column, an install button and an error
' label, all placed into the master page's ContentPlaceHolder1. The constructor fills the shared
' fields once per AppDomain: the string resource that holds the static HTML and the wrapped file
' dependencies. FrameworkInitialize points the page at that resource and then calls
' __BuildControlTree, which registers __BuildControlContent1 as the content template. When the
' master page instantiates that template, it calls each __BuildControl function in markup order
' and interleaves literal HTML between the controls. Request handling goes through the base page's
' asynchronous path because AsyncMode is set.
Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()>  _
Public Class info_info_aspx
    Inherits Info
    Implements System.Web.IHttpHandler
    Implements System.Web.IHttpAsyncHandler

#Region "Fields"
    ''' <summary>
    ''' Guards the one-time setup of the two shared fields below; every later instance reuses the
    ''' values the first instance stored.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Opaque handle returned by ReadStringResource; FrameworkInitialize passes it to
    ''' SetStringResourcePointer so that the resource-based literals can read their text from it.
    ''' </summary>
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object
#End Region

#Region "Ctor"
    ''' <summary>
    ''' Runs for every request instance. Only the block guarded by __initialized runs once; the
    ''' virtual path, script timeout and async mode are set again on each instance.
    ''' </summary>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Info/Info.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' The array is declared with upper bound 3, so it holds four entries, 0 to 3. Adding a
            ' dependency means raising the bound.
            Dim dependencies(3) As String
            dependencies(0) = "~/Info/Info.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/Info/Info.aspx.vb"
            ' The wrapped list is attached to each instance in FrameworkInitialize through
            ' AddWrappedFileDependencies. Editing any of these four files therefore invalidates
            ' the page.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Set on every construction, outside the one-time block, so each request gets this
        ' timeout.
        Server.ScriptTimeout = 30000000
        ' Needed for BeginProcessRequest to route through AsyncPageBeginProcessRequest and allow
        ' asynchronous page tasks.
        Me.AsyncMode = True
    End Sub

#End Region

#Region "Control Tree Construction"
    ''' <summary>
    ''' False means handlers such as Page_Load are not wired by name. Page events have to be
    ''' attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Every builder here follows one order. It creates the control, stores it in the page field,
    ''' sets TemplateControl, applies the skin, and then sets ID and display properties. The fixed
    ''' 192-pixel width lines up the caption column.
    ''' </summary>
    Private Function __BuildControlLabel1() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        Label1 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label1"
        __ctrl.Text = "Lanmetor AntiSpam Server:"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(192, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    Private Function __BuildControllbl1() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lbl1 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl1"
        __ctrl.Text = "Lanmetor AntiSpam Admin Version:"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(192, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Has no Text here, so it renders empty unless page code assigns lblAdmin. It fills the value
    ''' cell next to lbl1.
    ''' </summary>
    Private Function __BuildControllblAdmin() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lblAdmin = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblAdmin"
        Return __ctrl
    End Function

    Private Function __BuildControllbl2() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lbl2 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl2"
        __ctrl.Text = "Lanmetor AntiSpam Server Version:"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(192, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value cell for lbl2. It is empty unless page code sets lblServer.
    ''' </summary>
    Private Function __BuildControllblServer() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lblServer = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblServer"
        Return __ctrl
    End Function

    Private Function __BuildControllbl3() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lbl3 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl3"
        __ctrl.Text = "Lanmetor Anitspam Plugins Version:"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(192, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value cell for lbl3. It is empty unless lblPlugin is assigned.
    ''' </summary>
    Private Function __BuildControllblPlugin() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lblPlugin = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblPlugin"
        Return __ctrl
    End Function

    Private Function __BuildControllbl4() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lbl4 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbl4"
        __ctrl.Text = "Lanmetor AntiSpam About Version:"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(192, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value cell for lbl4. It is empty unless lblAbout is assigned.
    ''' </summary>
    Private Function __BuildControllblAbout() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lblAbout = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblAbout"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption above the update grid. It is 112 pixels wide instead of the 192 used by the version
    ''' captions.
    ''' </summary>
    Private Function __BuildControlLabel10() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        Label10 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label10"
        __ctrl.Text = "Verfügbare Updates:"
        __ctrl.Width = New System.Web.UI.WebControls.Unit(112, System.Web.UI.WebControls.UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Label shown inside the grid's empty-data template. It is not stored in a page field, because
    ''' a new instance is built each time the template is instantiated.
    ''' </summary>
    Private Function __BuildControl__control3() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label10"
        __ctrl.Text = "Label"
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        ' When a Label has no child controls, Label.AddParsedSubObject copies a literal's text
        ' into Text. So the label shows this message instead of "Label".
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Keine neuen Updates verfügbar"))

        Return __ctrl
    End Function

    ''' <summary>
    ''' Body of the grid's EmptyDataTemplate. The GridView instantiates it in place of rows when the
    ''' bound data has no rows. Whitespace literals surround the label.
    ''' </summary>
    Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))

        Dim __ctrl1 As System.Web.UI.WebControls.Label
        __ctrl1 = __BuildControl__control3()
        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))

    End Sub

    ''' <summary>
    ''' Applied to the grid's RowStyle object in place: class row1, centred.
    ''' </summary>
    Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.CssClass = "row1"
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    ''' <summary>
    ''' Instantiated once per data row through the item template. The ID "Check" is therefore
    ''' repeated, but each row is its own naming container.
    ''' </summary>
    Private Function __BuildControl__control8() As System.Web.UI.WebControls.CheckBox
        Dim __ctrl As System.Web.UI.WebControls.CheckBox
        __ctrl = New System.Web.UI.WebControls.CheckBox
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Check"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Item template body: the checkbox between whitespace literals.
    ''' </summary>
    Private Sub __BuildControl__control7(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))

        Dim __ctrl1 As System.Web.UI.WebControls.CheckBox
        __ctrl1 = __BuildControl__control8()
        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))

    End Sub

    ''' <summary>
    ''' Nothing is passed as the extractor, so no two-way bound values are read back from this
    ''' template.
    ''' </summary>
    Private Function __BuildControl__control6() As System.Web.UI.WebControls.TemplateField
        Dim __ctrl As System.Web.UI.WebControls.TemplateField
        __ctrl = New System.Web.UI.WebControls.TemplateField
        __ctrl.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(AddressOf Me.__BuildControl__control7, Nothing)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Adds the only declared column. GridView generates columns by default, and declared fields
    ''' render before generated ones, so the checkbox comes first in each row.
    ''' </summary>
    Private Sub __BuildControl__control5(ByVal __ctrl As System.Web.UI.WebControls.DataControlFieldCollection)
        Dim __ctrl1 As System.Web.UI.WebControls.TemplateField
        __ctrl1 = __BuildControl__control6()
        __ctrl.Add(__ctrl1)

    End Sub

    ''' <summary>
    ''' Header cells use class grid-header and are centred.
    ''' </summary>
    Private Sub __BuildControl__control9(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.CssClass = "grid-header"
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    ''' <summary>
    ''' Pager text is shown at the Small font size.
    ''' </summary>
    Private Sub __BuildControl__control10(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Small
    End Sub

    ''' <summary>
    ''' Configures the update grid. It shows 5 rows per page, so 12 updates would give three pages
    ''' of 5, 5 and 2 rows. Sorting is on, and the borders are hidden. The style helpers receive the
    ''' grid's own style objects and change them in place.
    ''' </summary>
    Private Function __BuildControlGVUpdates() As System.Web.UI.WebControls.GridView
        Dim __ctrl As System.Web.UI.WebControls.GridView
        __ctrl = New System.Web.UI.WebControls.GridView
        GVUpdates = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        ' Assigned before any rows exist; the template is only instantiated when the bound data is
        ' empty.
        __ctrl.EmptyDataTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control2)
        __ctrl.ID = "GVUpdates"
        __ctrl.AllowSorting = True
        __ctrl.BorderColor = System.Drawing.Color.White
        __ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        __ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellPadding = 2
        __ctrl.PageSize = 5
        __ctrl.Width = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.AllowPaging = True
        __BuildControl__control4(__ctrl.RowStyle)
        __BuildControl__control5(__ctrl.Columns)
        __BuildControl__control9(__ctrl.HeaderStyle)
        __BuildControl__control10(__ctrl.PagerStyle)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Stored in btnInstall. No Click handler is attached here, so any handling has to be wired to
    ''' that field by page code.
    ''' </summary>
    Private Function __BuildControlbtnInstall() As System.Web.UI.WebControls.Button
        Dim __ctrl As System.Web.UI.WebControls.Button
        __ctrl = New System.Web.UI.WebControls.Button
        btnInstall = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnInstall"
        __ctrl.Text = "Install updates"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Dark red and empty until page code sets lblError.
    ''' </summary>
    Private Function __BuildControllblError() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        lblError = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblError"
        __ctrl.ForeColor = System.Drawing.Color.DarkRed
        Return __ctrl
    End Function

    ''' <summary>
    ''' Appends children to the content container in markup order, so the order of calls here is the
    ''' render order. Resource literals take an offset, a length and an ASCII flag into the shared
    ''' string resource. Inline literals close a caption cell and open the top-aligned value cell.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        ' The resource slices are contiguous: 1966+637=2603, 2603+295=2898, 2898+267=3165,
        ' 3165+267=3432 and 3432+267=3699. Each call starts where the previous slice ended, so
        ' changing one length shifts every later offset.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1966, 637, True))
        Dim __ctrl1 As System.Web.UI.WebControls.Label
        __ctrl1 = __BuildControlLabel1()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2603, 295, True))
        Dim __ctrl2 As System.Web.UI.WebControls.Label
        __ctrl2 = __BuildControllbl1()
        __parser.AddParsedSubObject(__ctrl2)
        ' Ends the caption cell and opens the value cell on the same row. The same string is
        ' repeated for each version pair.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "                <td colspan=""1"" style=""vertical-align: top; text-" & _
                "align: left"">" & vbCrLf & "                    "))
        Dim __ctrl3 As System.Web.UI.WebControls.Label
        __ctrl3 = __BuildControllblAdmin()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2898, 267, True))
        Dim __ctrl4 As System.Web.UI.WebControls.Label
        __ctrl4 = __BuildControllbl2()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "                <td colspan=""1"" style=""vertical-align: top; text-" & _
                "align: left"">" & vbCrLf & "                    "))
        Dim __ctrl5 As System.Web.UI.WebControls.Label
        __ctrl5 = __BuildControllblServer()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3165, 267, True))
        Dim __ctrl6 As System.Web.UI.WebControls.Label
        __ctrl6 = __BuildControllbl3()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "                <td colspan=""1"" style=""vertical-align: top; text-" & _
                "align: left"">" & vbCrLf & "                    "))
        Dim __ctrl7 As System.Web.UI.WebControls.Label
        __ctrl7 = __BuildControllblPlugin()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3432, 267, True))
        Dim __ctrl8 As System.Web.UI.WebControls.Label
        __ctrl8 = __BuildControllbl4()
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "                <td colspan=""1"" style=""vertical-align: top; text-" & _
                "align: left"">" & vbCrLf & "                    "))
        Dim __ctrl9 As System.Web.UI.WebControls.Label
        __ctrl9 = __BuildControllblAbout()
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3699, 336, True))
        Dim __ctrl10 As System.Web.UI.WebControls.Label
        __ctrl10 = __BuildControlLabel10()
        __parser.AddParsedSubObject(__ctrl10)
        ' Ends the row holding the updates caption and opens a four-column cell for the grid.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />" & vbCrLf & "                    <br />" & vbCrLf & "                </td>" & vbCrLf & "     " & _
                "       </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colsp" & _
                "an=""4"">" & vbCrLf & "                    "))
        Dim __ctrl11 As System.Web.UI.WebControls.GridView
        __ctrl11 = __BuildControlGVUpdates()
        __parser.AddParsedSubObject(__ctrl11)
        ' Ends the grid row and opens a four-column cell for the install button.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                </td>" & vbCrLf & "     " & _
                "       </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td colsp" & _
                "an=""4"">" & vbCrLf & "                    "))
        Dim __ctrl12 As System.Web.UI.WebControls.Button
        __ctrl12 = __BuildControlbtnInstall()
        __parser.AddParsedSubObject(__ctrl12)
        ' Opens the final four-column row for the error label.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "         " & _
                "   <tr>" & vbCrLf & "                <td colspan=""4"">" & vbCrLf & "                    " & _
                ""))
        Dim __ctrl13 As System.Web.UI.WebControls.Label
        __ctrl13 = __BuildControllblError()
        __parser.AddParsedSubObject(__ctrl13)
        ' Closes the table and its surrounding elements, which ends the content markup.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </di" & _
                "v>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets the master page, title and view state, applies the culture, and then registers the
    ''' content builder under "ContentPlaceHolder1". That key has to match a placeholder ID in the
    ''' master page for the content to appear.
    ''' </summary>
    Private Sub __BuildControlTree(ByVal __ctrl As info_info_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "VMCSInfo"
        __ctrl.EnableViewState = True
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentPlaceHolder1", New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControlContent1))
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        ' The page's only direct child is this newline. All visible markup arrives through the
        ' master page's content template.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))

    End Sub

    ''' <summary>
    ''' Order matters here. The base initialization runs first, and the string resource pointer has
    ''' to be set before the tree is built because the resource literals read from it. Dependencies
    ''' are attached afterwards. ValidateInput turns on request validation for form, query and
    ''' cookie values when they are accessed.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed constant instead of computing one from the control tree.
    ''' </summary>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 2043928767
    End Function

    ''' <summary>
    ''' Asynchronous entry point. It hands the request to the base page's async pipeline, and
    ''' EndProcessRequest completes it with the returned IAsyncResult.
    ''' </summary>
    Public Overridable Function BeginProcessRequest(ByVal context As System.Web.HttpContext, ByVal cb As System.AsyncCallback, ByVal data As Object) As IAsyncResult Implements System.Web.IHttpAsyncHandler.BeginProcessRequest
        Return Me.AsyncPageBeginProcessRequest(context, cb, data)
    End Function

    Public Overridable Sub EndProcessRequest(ByVal ar As IAsyncResult) Implements System.Web.IHttpAsyncHandler.EndProcessRequest
        Me.AsyncPageEndProcessRequest(ar)
    End Sub

    ''' <summary>
    ''' Synchronous path used when the runtime calls IHttpHandler directly. It defers entirely to
    ''' the base page.
    ''' </summary>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
#End Region

End Class
End Namespace
