' Builds the whitelist page's control tree in code. It creates a paged grid with one checkbox
' column and an empty-data message, name and email text boxes, insert and delete buttons, and
' error and info labels, and places them inside the master page's content regions. The first
' constructor call loads the shared string resource and file dependencies once.
' FrameworkInitialize then points the page at that resource and builds the tree, so the
' constructor must run before it.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class spamfilter_whitelist_aspx
    Inherits newaccountwhite
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' Shared by every instance of the page, so the resource read and dependency setup run only for
    ''' the first instance constructed.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the static markup text that CreateResourceBasedLiteralControl slices by offset and
    ''' length in __BuildControlContent1.
    ''' </summary>
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/SpamFilter/Whitelist.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' Dim with 3 declares an upper bound, so the array has four slots, indices 0 to 3, one
            ' per file.
            Dim dependencies(3) As String
            dependencies(0) = "~/SpamFilter/Whitelist.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/SpamFilter/Whitelist.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' With False, the framework does not wire handlers by method name, so page event handlers must
    ''' be attached explicitly, for example with Handles.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The literal added after Text is set becomes the label's text, replacing "Label", because a
    ''' Label with no child controls takes parsed literal content as its Text.
    ''' </summary>
    Private Function __BuildControl__control3() As System.Web.UI.WebControls.Label
        Dim lbl As New System.Web.UI.WebControls.Label
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label10"
        lbl.Text = "Label"
        Dim parser As IParserAccessor = CType(lbl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl("Es wurde kein Absender in die Whiteliste eingetragen"))
        Return lbl
    End Function

    ''' <summary>
    ''' Fills the grid's EmptyDataTemplate, which is rendered only when the bound data has no rows.
    ''' The literals around the label carry the markup's line breaks and indentation.
    ''' </summary>
    Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.Control)
        Dim lbl As System.Web.UI.WebControls.Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        lbl = __BuildControl__control3()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Called once for each data row that instantiates the item template. Every row's checkbox has
    ''' the ID "Check", which stays unique because each grid row is its own naming container.
    ''' </summary>
    Private Function __BuildControl__control7() As System.Web.UI.WebControls.CheckBox
        Dim chk As New System.Web.UI.WebControls.CheckBox
        chk.TemplateControl = Me
        chk.ApplyStyleSheetSkin(Me)
        chk.ID = "Check"
        Return chk
    End Function

    Private Sub __BuildControl__control6(ByVal __ctrl As System.Web.UI.Control)
        Dim chk As System.Web.UI.WebControls.CheckBox
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        chk = __BuildControl__control7()
        parser.AddParsedSubObject(chk)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' The second argument to CompiledBindableTemplateBuilder is Nothing, so this column supplies
    ''' no method for extracting two-way bound values.
    ''' </summary>
    Private Function __BuildControl__control5() As System.Web.UI.WebControls.TemplateField
        Dim field As New System.Web.UI.WebControls.TemplateField
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6), Nothing)
        Return field
    End Function

    Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.WebControls.DataControlFieldCollection)
        Dim field As System.Web.UI.WebControls.TemplateField = __BuildControl__control5()
        __ctrl.Add(field)
    End Sub

    Private Sub __BuildControl__control8(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.CssClass = "row1"
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    Private Sub __BuildControl__control9(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.CssClass = "grid-header"
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
    End Sub

    Private Sub __BuildControl__control10(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)

        __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Small
    End Sub

    ''' <summary>
    ''' The grid is stored in GVWhite before any property is set, so the page member points at the
    ''' same instance that goes into the tree. With PageSize 15 and paging on, 40 rows show as pages
    ''' of 15, 15 and 10.
    ''' </summary>
    Private Function __BuildControlGVWhite() As System.Web.UI.WebControls.GridView
        Dim grid As New System.Web.UI.WebControls.GridView
        GVWhite = grid
        grid.TemplateControl = Me
        grid.ApplyStyleSheetSkin(Me)
        grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        grid.ID = "GVWhite"
        grid.AllowSorting = True
        grid.BorderColor = System.Drawing.Color.White
        grid.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
        grid.BorderWidth = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        grid.CellPadding = 2
        grid.PageSize = 15
        grid.Width = New System.Web.UI.WebControls.Unit(100, System.Web.UI.WebControls.UnitType.Percentage)
        grid.AllowPaging = True

        ' Adds the checkbox column to the grid's column collection. The row, header and pager
        ' styles below only change appearance.
        __BuildControl__control4(grid.Columns)

        __BuildControl__control8(grid.RowStyle)

        __BuildControl__control9(grid.HeaderStyle)

        __BuildControl__control10(grid.PagerStyle)


        Return grid
    End Function

    ''' <summary>
    ''' Each builder below follows the same pattern. It assigns the new control to the page member
    ''' of the same name, links it to this page, applies the theme skin, and then sets its ID and
    ''' any fixed text.
    ''' </summary>
    Private Function __BuildControlLabel1() As System.Web.UI.WebControls.Label
        Dim lbl As New System.Web.UI.WebControls.Label
        Label1 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label1"
        lbl.Text = "Name:"
        Return lbl
    End Function

    Private Function __BuildControlLabel2() As System.Web.UI.WebControls.Label
        Dim lbl As New System.Web.UI.WebControls.Label
        Label2 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        lbl.Text = "Email:"
        Return lbl
    End Function

    Private Function __BuildControltxtName() As System.Web.UI.WebControls.TextBox
        Dim txt As New System.Web.UI.WebControls.TextBox
        txtName = txt
        txt.TemplateControl = Me
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "txtName"
        Return txt
    End Function

    Private Function __BuildControltxtMail() As System.Web.UI.WebControls.TextBox
        Dim txt As New System.Web.UI.WebControls.TextBox
        txtMail = txt
        txt.TemplateControl = Me
        txt.ApplyStyleSheetSkin(Me)
        txt.ID = "txtMail"
        Return txt
    End Function

    Private Function __BuildControlbtnInsert() As System.Web.UI.WebControls.Button
        Dim btn As New System.Web.UI.WebControls.Button
        btnInsert = btn
        btn.TemplateControl = Me
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnInsert"
        btn.Text = "Eintragen"
        Return btn
    End Function

    Private Function __BuildControlbtnDelete() As System.Web.UI.WebControls.Button
        Dim btn As New System.Web.UI.WebControls.Button
        btnDelete = btn
        btn.TemplateControl = Me
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnDelete"
        btn.Text = "Löschen"
        Return btn
    End Function

    Private Function __BuildControllblError() As System.Web.UI.WebControls.Label
        Dim lbl As New System.Web.UI.WebControls.Label
        lblError = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lblError"
        lbl.ForeColor = System.Drawing.Color.DarkRed
        Return lbl
    End Function

    Private Function __BuildControlInfomessage() As System.Web.UI.WebControls.Label
        Dim lbl As New System.Web.UI.WebControls.Label
        Infomessage = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Infomessage"
        lbl.Text = "Infomessage"
        Return lbl
    End Function

    ''' <summary>
    ''' Builds the content for ContentPlaceHolder1. Children render in the order they are added
    ''' here, so reordering these calls moves elements in the HTML. The literals between controls
    ''' supply the table, fieldset and div markup that surrounds them.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim ctrlGrid As System.Web.UI.WebControls.GridView
        Dim ctrlLabel1, ctrlLabel2 As System.Web.UI.WebControls.Label
        Dim ctrlTxtName, ctrlTxtMail As System.Web.UI.WebControls.TextBox
        Dim ctrlBtnInsert, ctrlBtnDelete As System.Web.UI.WebControls.Button
        Dim ctrlLblError, ctrlInfomessage As System.Web.UI.WebControls.Label
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' Reads text from the shared string resource by offset and length. The three resource
        ' slices are contiguous: 13418 + 797 = 14215 and 14215 + 410 = 14625, so each one starts
        ' where the previous one ends.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13418, 797, True))
        ctrlGrid = __BuildControlGVWhite()
        parser.AddParsedSubObject(ctrlGrid)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14215, 410, True))
        ctrlLabel1 = __BuildControlLabel1()
        parser.AddParsedSubObject(ctrlLabel1)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14625, 260, True))
        ctrlLabel2 = __BuildControlLabel2()
        parser.AddParsedSubObject(ctrlLabel2)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp;<br />" & vbCrLf & "                    "))
        ctrlTxtName = __BuildControltxtName()
        parser.AddParsedSubObject(ctrlTxtName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
        ctrlTxtMail = __BuildControltxtMail()
        parser.AddParsedSubObject(ctrlTxtMail)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td colspan=""2"" style=""vertical-align: bottom; height: 6px"">" & vbCrLf & "                    "))
        ctrlBtnInsert = __BuildControlbtnInsert()
        parser.AddParsedSubObject(ctrlBtnInsert)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctrlBtnDelete = __BuildControlbtnDelete()
        parser.AddParsedSubObject(ctrlBtnDelete)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        "))
        ctrlLblError = __BuildControllblError()
        parser.AddParsedSubObject(ctrlLblError)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "          "))
        ctrlInfomessage = __BuildControlInfomessage()
        parser.AddParsedSubObject(ctrlInfomessage)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf))
    End Sub

    Private Sub __BuildControlContent2(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    &nbsp;" & vbCrLf))
    End Sub

    ''' <summary>
    ''' The master page file is set before the content templates are registered. Each name passed to
    ''' AddContentTemplate must match a placeholder ID in that master page, or the content has
    ''' nowhere to go.
    ''' </summary>
    Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_whitelist_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Whitelist"
        Me.InitializeCulture()
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' SetStringResourcePointer must run before __BuildControlTree, because the resource-based
    ''' literals created while building the tree read from that pointer.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so form, query string and cookie values are checked when
        ' they are first read.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed value that identifies this page type.
    ''' </summary>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 826527455
    End Function

    ''' <summary>
    ''' Passes the request straight to the base page's processing pipeline.
    ''' </summary>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
