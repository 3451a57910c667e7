' Builds the whitelist page's control tree and hands requests to the base page. The constructor
' loads the string resource and the file dependency list once per type, guarded by a shared flag.
' FrameworkInitialize then registers two content templates for the master page. The first holds a
' pageable, sortable grid of entries with a checkbox column, name and email boxes, insert and
' delete buttons, and error and info labels. The second holds a horizontal menu. Most named
' builders store their control in a member field, so page code can reach it, and return it for
' insertion between literal HTML fragments in markup order.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class konto_whitelist_aspx
    Inherits Global.newaccountwhite
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' Shared flag, so the resource read and dependency wrapping below run once per type, not once
    ''' per request.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the page's literal text block; FrameworkInitialize must point the page at it before
    ''' any resource-based literal is built.
    ''' </summary>
    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Konto/Whitelist.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' An upper bound of 3 gives four slots: the page, the master page with its code file,
            ' and the page's own code file.
            Dim dependencies(3) As String
            dependencies(0) = "~/Konto/Whitelist.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/Konto/Whitelist.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Runs on every construction, outside the one-time block, so each request gets this
        ' timeout, which ASP.NET measures in seconds.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of conventionally named handlers such as
    ''' Page_Load, so events must be attached some other way.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Builds the label shown inside the grid's empty-data template. Its parsed literal child says,
    ''' in German, that no senders have been entered in the whitelist.
    ''' </summary>
    Private Function __BuildControl__control3() As Label
        Dim lbl As New Label()
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label10"
        lbl.Text = "Label"
        Dim parser As IParserAccessor = lbl
        parser.AddParsedSubObject(New LiteralControl("Es gibt keine Absender die in die Whitelist eingetragen wurden."))
        Return lbl
    End Function

    ''' <summary>
    ''' Template body for the empty grid: the label sits between whitespace literals that reproduce
    ''' the markup's indentation.
    ''' </summary>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim lbl As Label = Me.__BuildControl__control3()
        parser.AddParsedSubObject(lbl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Runs once per data row, because it is reached through the item template. Repeating the ID
    ''' "Check" is allowed because each grid row is its own naming container.
    ''' </summary>
    Private Function __BuildControl__control7() As CheckBox
        Dim box As New CheckBox()
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Check"
        Return box
    End Function

    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim box As CheckBox = Me.__BuildControl__control7()
        parser.AddParsedSubObject(box)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    ''' <summary>
    ''' Passing Nothing as the second builder argument supplies no method for extracting bound
    ''' values, so checkbox state must be read from the row controls directly.
    ''' </summary>
    Private Function __BuildControl__control5() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6), Nothing)
        Return field
    End Function

    Private Sub __BuildControl__control4(ByVal __ctrl As DataControlFieldCollection)
        Dim field As TemplateField = Me.__BuildControl__control5()
        __ctrl.Add(field)
    End Sub

    Private Sub __BuildControl__control8(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "row1"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "grid-header"
        __ctrl.HorizontalAlign = HorizontalAlign.Center
    End Sub

    Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
        __ctrl.Font.Size = FontUnit.Small
    End Sub

    ''' <summary>
    ''' The grid is stored in GVWhite before its properties are set, so the field and the tree share
    ''' one instance. With PageSize 15 and paging on, 40 entries show as pages of 15, 15 and 10.
    ''' </summary>
    Private Function __BuildControlGVWhite() As GridView
        Dim grid As New GridView()
        Me.GVWhite = grid
        grid.TemplateControl = Me
        grid.ApplyStyleSheetSkin(Me)
        ' Rendered only when the bound data source yields no rows; otherwise the checkbox column
        ' and the row style apply.
        grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        grid.ID = "GVWhite"
        grid.AllowSorting = True
        grid.BorderColor = System.Drawing.Color.White
        grid.BorderStyle = BorderStyle.None
        grid.BorderWidth = New Unit(0.0R, UnitType.Pixel)
        grid.CellPadding = 2
        grid.PageSize = 15
        grid.Width = New Unit(100.0R, UnitType.Percentage)
        grid.AllowPaging = True
        CType(grid, IAttributeAccessor).SetAttribute("style", "vertical-align: top")
        ' Adds the one template column; any bound columns come from the grid's own column
        ' generation.
        Me.__BuildControl__control4(grid.Columns)
        Me.__BuildControl__control8(grid.RowStyle)
        Me.__BuildControl__control9(grid.HeaderStyle)
        Me.__BuildControl__control10(grid.PagerStyle)
        Return grid
    End Function

    ''' <summary>
    ''' Each builder from here on stores its control in a member field before configuring it, so
    ''' page code sees the same instance that is placed in the tree.
    ''' </summary>
    Private Function __BuildControlLabel1() As Label
        Dim lbl As New Label()
        Me.Label1 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label1"
        lbl.Text = "Name:"
        Return lbl
    End Function

    Private Function __BuildControlLabel2() As Label
        Dim lbl As New Label()
        Me.Label2 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        lbl.Text = "Email:"
        Return lbl
    End Function

    Private Function __BuildControltxtName() As TextBox
        Dim box As New TextBox()
        Me.txtName = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "txtName"
        Return box
    End Function

    Private Function __BuildControltxtMail() As TextBox
        Dim box As New TextBox()
        Me.txtMail = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "txtMail"
        Return box
    End Function

    Private Function __BuildControlbtnInsert() As Button
        Dim btn As New Button()
        Me.btnInsert = btn
        btn.TemplateControl = Me
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnInsert"
        btn.Text = "Eintragen"
        Return btn
    End Function

    Private Function __BuildControlbtnDelete() As Button
        Dim btn As New Button()
        Me.btnDelete = btn
        btn.TemplateControl = Me
        btn.ApplyStyleSheetSkin(Me)
        btn.ID = "btnDelete"
        btn.Text = "Löschen"
        Return btn
    End Function

    ''' <summary>
    ''' Text is left empty here, so the label renders nothing until page code fills it; dark red
    ''' marks it as the error channel.
    ''' </summary>
    Private Function __BuildControllblError() As Label
        Dim lbl As New Label()
        Me.lblError = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "lblError"
        lbl.ForeColor = System.Drawing.Color.DarkRed
        Return lbl
    End Function

    ''' <summary>
    ''' Starts with placeholder text "Infomessage", which shows unless page code replaces or hides
    ''' it.
    ''' </summary>
    Private Function __BuildControlInfomessage() As Label
        Dim lbl As New Label()
        Me.Infomessage = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Infomessage"
        lbl.Text = "Infomessage"
        Return lbl
    End Function

    ''' <summary>
    ''' Body of ContentPlaceHolder1. Children are appended strictly in markup order, and the literal
    ''' fragments carry the table and fieldset HTML around the controls. Moving a call moves that
    ''' control in the rendered output.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Reads a slice of the shared string resource rather than an inline string, which is why
        ' the resource pointer must be set before this runs.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2799, 680, True))
        Dim grid As GridView = Me.__BuildControlGVWhite()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3479, 446, True))
        Dim nameLabel As Label = Me.__BuildControlLabel1()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3925, 265, True))
        Dim mailLabel As Label = Me.__BuildControlLabel2()
        parser.AddParsedSubObject(mailLabel)
        ' Name and email labels share one row and are followed by a line break, so the two text
        ' boxes line up beneath them.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp;<br />" & vbCrLf & "                    "))
        Dim nameBox As TextBox = Me.__BuildControltxtName()
        parser.AddParsedSubObject(nameBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                    "))
        Dim mailBox As TextBox = Me.__BuildControltxtMail()
        parser.AddParsedSubObject(mailBox)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td colspan=""2"" style=""vertical-align: bottom; height: 6px"">" & vbCrLf & "                    "))
        Dim insertButton As Button = Me.__BuildControlbtnInsert()
        parser.AddParsedSubObject(insertButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim deleteButton As Button = Me.__BuildControlbtnDelete()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""vertical-align: bottom; width: 469px; height: 6px"">" & vbCrLf & "                    "))
        Dim errorLabel As Label = Me.__BuildControllblError()
        parser.AddParsedSubObject(errorLabel)
        ' This literal closes the table, the inner div and the fieldset, so the info label renders
        ' outside the form area.
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                <td colspan=""2"" style=""vertical-align: bottom; height: 6px"">" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        <br />" & vbCrLf & "        <br />" & vbCrLf & "    </div>" & vbCrLf & "    </fieldset>" & vbCrLf & "          "))
        Dim infoLabel As Label = Me.__BuildControlInfomessage()
        parser.AddParsedSubObject(infoLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' The small style setters below each assign a CSS class to one menu style slot. The pairing of
    ''' slot and class is made in the menu builder.
    ''' </summary>
    Private Sub __BuildControl__control11(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menu"
    End Sub

    Private Sub __BuildControl__control12(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuItem"
    End Sub

    Private Sub __BuildControl__control13(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuPopupItem"
    End Sub

    Private Sub __BuildControl__control14(ByVal __ctrl As SubMenuStyle)
        __ctrl.CssClass = "menuPopup"
    End Sub

    Private Sub __BuildControl__control15(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuSelectedItem"
    End Sub

    Private Sub __BuildControl__control16(ByVal __ctrl As MenuItemStyle)
        __ctrl.CssClass = "menuPopupItem"
        __ctrl.Font.Strikeout = False
    End Sub

    Private Sub __BuildControl__control17(ByVal __ctrl As Style)
        __ctrl.CssClass = "menuItemHover"
    End Sub

    ''' <summary>
    ''' MaximumDynamicDisplayLevels of 2 allows two levels of pop-out submenus beneath the static
    ''' top row. Default pop-out images are off in both modes, so the arrows come from CSS if at
    ''' all.
    ''' </summary>
    Private Function __BuildControlMainMenu() As Menu
        Dim mnu As New Menu()
        Me.MainMenu = mnu
        mnu.TemplateControl = Me
        mnu.ApplyStyleSheetSkin(Me)
        mnu.ID = "MainMenu"
        mnu.DynamicEnableDefaultPopOutImage = False
        mnu.MaximumDynamicDisplayLevels = 2
        mnu.Orientation = Orientation.Horizontal
        mnu.StaticEnableDefaultPopOutImage = False
        ' Absolute positioning with a z-index lets the menu sit over the master page layout at a
        ' fixed offset.
        CType(mnu, IAttributeAccessor).SetAttribute("style", "z-index: 100; left: 216px; position: absolute; top: 40px")
        Me.__BuildControl__control11(mnu.StaticMenuStyle)
        Me.__BuildControl__control12(mnu.StaticMenuItemStyle)
        Me.__BuildControl__control13(mnu.DynamicHoverStyle)
        Me.__BuildControl__control14(mnu.DynamicMenuStyle)
        Me.__BuildControl__control15(mnu.StaticSelectedStyle)
        Me.__BuildControl__control16(mnu.DynamicMenuItemStyle)
        Me.__BuildControl__control17(mnu.StaticHoverStyle)
        Return mnu
    End Function

    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim mnu As Menu = Me.__BuildControlMainMenu()
        parser.AddParsedSubObject(mnu)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' The master page file and the title are set before the content templates are added. The
    ''' culture is initialized before any child controls are created.
    ''' </summary>
    Private Sub __BuildControlTree(ByVal __ctrl As konto_whitelist_aspx)
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "Whitelist"
        Me.InitializeCulture()
        ' The first string must match a ContentPlaceHolder ID in the master page, or the content
        ' has nowhere to go.
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder2", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' Order matters: the base setup runs first, then the resource pointer is set, and only then is
    ''' the tree built, because resource-based literals read through that pointer.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so reading form, query string or cookie values that look
        ' like markup raises an exception.
        Me.Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return 220051300
    End Function

    ''' <summary>
    ''' Only forwards to the base page, which runs the standard page lifecycle for the request.
    ''' </summary>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
