Namespace ASP

    <Global.System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class spamfilter_charakter_aspx
        Inherits Global.SpamFilter_Charakter
        Implements Global.System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/SpamFilter/Charakter.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(3) As String
                dependencies(0) = "~/SpamFilter/Charakter.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SpamFilter/Charakter.aspx.vb"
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

        Private Function __BuildControl__control3() As Global.System.Web.UI.WebControls.Label
            Dim emptyLabel As New Global.System.Web.UI.WebControls.Label()
            emptyLabel.TemplateControl = Me
            emptyLabel.ApplyStyleSheetSkin(Me)
            emptyLabel.ID = "Label10"
            emptyLabel.Text = "Label"
            Dim parser As Global.System.Web.UI.IParserAccessor = emptyLabel
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("Der Charaktersetfilter ist leer."))
            Return emptyLabel
        End Function

        Private Sub __BuildControl__control2(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim emptyLabel As Global.System.Web.UI.WebControls.Label
            Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            emptyLabel = Me.__BuildControl__control3()
            parser.AddParsedSubObject(emptyLabel)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
        End Sub

        Private Function __BuildControl__control5() As Global.System.Web.UI.WebControls.CheckBoxField
            Dim field As New Global.System.Web.UI.WebControls.CheckBoxField()
            Return field
        End Function

        Private Function __BuildControl__control6() As Global.System.Web.UI.WebControls.BoundField
            Dim field As New Global.System.Web.UI.WebControls.BoundField()
            field.DataField = "Zeichensatzname"
            field.HeaderText = "Zeichensatzname"
            field.SortExpression = "Zeichensatzname"
            Return field
        End Function

        Private Function __BuildControl__control7() As Global.System.Web.UI.WebControls.BoundField
            Dim field As New Global.System.Web.UI.WebControls.BoundField()
            field.DataField = "Zeichensatzcodierung"
            field.HeaderText = "Zeichensatzcodierung"
            field.SortExpression = "Zeichensatzcodierung"
            Return field
        End Function

        Private Function __BuildControl__control8() As Global.System.Web.UI.WebControls.CommandField
            Dim field As New Global.System.Web.UI.WebControls.CommandField()
            field.EditImageUrl = "~/Images/icon_edit.gif"
            field.ShowEditButton = True
            Return field
        End Function

        Private Sub __BuildControl__control4(ByVal __ctrl As Global.System.Web.UI.WebControls.DataControlFieldCollection)
            Dim checkField As Global.System.Web.UI.WebControls.CheckBoxField = Me.__BuildControl__control5()
            __ctrl.Add(checkField)
            Dim nameField As Global.System.Web.UI.WebControls.BoundField = Me.__BuildControl__control6()
            __ctrl.Add(nameField)
            Dim encodingField As Global.System.Web.UI.WebControls.BoundField = Me.__BuildControl__control7()
            __ctrl.Add(encodingField)
            Dim commandField As Global.System.Web.UI.WebControls.CommandField = Me.__BuildControl__control8()
            __ctrl.Add(commandField)
        End Sub

        Private Sub __BuildControl__control9(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
            __ctrl.CssClass = "row1"
            __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
        End Sub

        Private Sub __BuildControl__control10(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
            __ctrl.CssClass = "grid-header"
            __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
        End Sub

        Private Sub __BuildControl__control11(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)
            __ctrl.Font.Size = Global.System.Web.UI.WebControls.FontUnit.Small
        End Sub

        Private Function __BuildControlGVFilter() As Global.System.Web.UI.WebControls.GridView
            Dim grid As New Global.System.Web.UI.WebControls.GridView()
            Me.GVFilter = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.EmptyDataTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            grid.ID = "GVFilter"
            grid.AllowSorting = True
            grid.AutoGenerateColumns = False
            grid.BorderColor = Global.System.Drawing.Color.White
            grid.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.None
            grid.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            grid.CellPadding = 2
            grid.PageSize = 15
            grid.Width = New Global.System.Web.UI.WebControls.Unit(100R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            grid.AllowPaging = True
            Me.__BuildControl__control4(grid.Columns)
            Me.__BuildControl__control9(grid.RowStyle)
            Me.__BuildControl__control10(grid.HeaderStyle)
            Me.__BuildControl__control11(grid.PagerStyle)
            Return grid
        End Function

        Private Function __BuildControlButton3() As Global.System.Web.UI.WebControls.Button
            Dim button As New Global.System.Web.UI.WebControls.Button()
            Me.Button3 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "Button3"
            button.Text = "löschen"
            Return button
        End Function

        Private Function __BuildControlLabel1() As Global.System.Web.UI.WebControls.Label
            Dim label As New Global.System.Web.UI.WebControls.Label()
            Me.Label1 = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label1"
            label.Text = "SPAM Wahrscheinlichkeit:"
            Return label
        End Function

        Private Function __BuildControltxtPropability() As Global.System.Web.UI.WebControls.TextBox
            Dim textBox As New Global.System.Web.UI.WebControls.TextBox()
            Me.txtPropability = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "txtPropability"
            textBox.Width = New Global.System.Web.UI.WebControls.Unit(48R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            Return textBox
        End Function

        Private Function __BuildControlLabel2() As Global.System.Web.UI.WebControls.Label
            Dim label As New Global.System.Web.UI.WebControls.Label()
            Me.Label2 = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label2"
            label.Text = "Name des Zeichensatzes:"
            Return label
        End Function

        Private Function __BuildControlLabel3() As Global.System.Web.UI.WebControls.Label
            Dim label As New Global.System.Web.UI.WebControls.Label()
            Me.Label3 = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label3"
            label.Text = "Zeichensatzcodierung:"
            Return label
        End Function

        Private Function __BuildControlTextBox2() As Global.System.Web.UI.WebControls.TextBox
            Dim textBox As New Global.System.Web.UI.WebControls.TextBox()
            Me.TextBox2 = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox2"
            Return textBox
        End Function

        Private Function __BuildControlTextBox3() As Global.System.Web.UI.WebControls.TextBox
            Dim textBox As New Global.System.Web.UI.WebControls.TextBox()
            Me.TextBox3 = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox3"
            Return textBox
        End Function

        Private Function __BuildControlButton1() As Global.System.Web.UI.WebControls.Button
            Dim button As New Global.System.Web.UI.WebControls.Button()
            Me.Button1 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "Button1"
            button.Text = "hinzufügen"
            button.Width = New Global.System.Web.UI.WebControls.Unit(104R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            Return button
        End Function

        Private Function __BuildControlButton5() As Global.System.Web.UI.WebControls.Button
            Dim button As New Global.System.Web.UI.WebControls.Button()
            Me.Button5 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "Button5"
            button.Text = "übernehmen"
            Return button
        End Function

        Private Function __BuildControllblError() As Global.System.Web.UI.WebControls.Label
            Dim label As New Global.System.Web.UI.WebControls.Label()
            Me.lblError = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lblError"
            label.ForeColor = Global.System.Drawing.Color.DarkRed
            Return label
        End Function

        Private Sub __BuildControlContent3(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim grid As Global.System.Web.UI.WebControls.GridView
            Dim applyButton As Global.System.Web.UI.WebControls.Button
            Dim errorLabel As Global.System.Web.UI.WebControls.Label
            Dim deleteButton As Global.System.Web.UI.WebControls.Button
            Dim probabilityLabel As Global.System.Web.UI.WebControls.Label
            Dim probabilityTextBox As Global.System.Web.UI.WebControls.TextBox
            Dim nameLabel, encodingLabel As Global.System.Web.UI.WebControls.Label
            Dim nameTextBox, encodingTextBox As Global.System.Web.UI.WebControls.TextBox
            Dim addButton As Global.System.Web.UI.WebControls.Button
            Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2880, 682, True))
            grid = Me.__BuildControlGVFilter()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            "))
            deleteButton = Me.__BuildControlButton3()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3562, 470, True))
            probabilityLabel = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(probabilityLabel)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            "))
            probabilityTextBox = Me.__BuildControltxtPropability()
            parser.AddParsedSubObject(probabilityTextBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4032, 282, True))
            nameLabel = Me.__BuildControlLabel2()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "                            &nbsp;" & vbCrLf & "                            "))
            encodingLabel = Me.__BuildControlLabel3()
            parser.AddParsedSubObject(encodingLabel)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            <br />" & vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                            "))
            nameTextBox = Me.__BuildControlTextBox2()
            parser.AddParsedSubObject(nameTextBox)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                            "))
            encodingTextBox = Me.__BuildControlTextBox3()
            parser.AddParsedSubObject(encodingTextBox)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;&nbsp; &nbsp;" & vbCrLf & "                            "))
            addButton = Me.__BuildControlButton1()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;</td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td colspan=""3"" style=""height: 10px; text-align: right"">" & vbCrLf & "                            "))
            applyButton = Me.__BuildControlButton5()
            parser.AddParsedSubObject(applyButton)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;&nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                "))
            errorLabel = Me.__BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        Private Sub __BuildControl__control12(ByVal __ctrl As Global.System.Web.UI.WebControls.SubMenuStyle)
            __ctrl.CssClass = "menu"
        End Sub

        Private Sub __BuildControl__control13(ByVal __ctrl As Global.System.Web.UI.WebControls.MenuItemStyle)
            __ctrl.CssClass = "menuItem"
        End Sub

        Private Sub __BuildControl__control14(ByVal __ctrl As Global.System.Web.UI.WebControls.Style)
            __ctrl.CssClass = "menuPopupItem"
        End Sub

        Private Sub __BuildControl__control15(ByVal __ctrl As Global.System.Web.UI.WebControls.SubMenuStyle)
            __ctrl.CssClass = "menuPopup"
        End Sub

        Private Sub __BuildControl__control16(ByVal __ctrl As Global.System.Web.UI.WebControls.MenuItemStyle)
            __ctrl.CssClass = "menuSelectedItem"
        End Sub

        Private Sub __BuildControl__control17(ByVal __ctrl As Global.System.Web.UI.WebControls.MenuItemStyle)
            __ctrl.CssClass = "menuPopupItem"
            __ctrl.Font.Strikeout = False
        End Sub

        Private Function __BuildControl__control19() As Global.System.Web.UI.WebControls.MenuItem
            Dim item As New Global.System.Web.UI.WebControls.MenuItem()
            item.NavigateUrl = "~/SpamFilter/plugins.aspx"
            item.Text = "RegExp Filter"
            item.Value = "RegExp Filter"
            Return item
        End Function

        Private Function __BuildControl__control20() As Global.System.Web.UI.WebControls.MenuItem
            Dim item As New Global.System.Web.UI.WebControls.MenuItem()
            item.NavigateUrl = "~/SpamFilter/Links.aspx"
            item.Text = "Links Filter"
            item.Value = "Links Filter"
            Return item
        End Function

        Private Function __BuildControl__control21() As Global.System.Web.UI.WebControls.MenuItem
            Dim item As New Global.System.Web.UI.WebControls.MenuItem()
            item.NavigateUrl = "~/SpamFilter/Charakter.aspx"
            item.Selected = True
            item.Text = "Charakterset Filter"
            item.Value = "Charakterset Filter"
            Return item
        End Function

        Private Function __BuildControl__control22() As Global.System.Web.UI.WebControls.MenuItem
            Dim item As New Global.System.Web.UI.WebControls.MenuItem()
            item.NavigateUrl = "~/SpamFilter/Attachment.aspx"
            item.Text = "Attachment Filter"
            item.Value = "Attachment Filter"
            Return item
        End Function

        Private Function __BuildControl__control23() As Global.System.Web.UI.WebControls.MenuItem
            Dim item As New Global.System.Web.UI.WebControls.MenuItem()
            item.NavigateUrl = "~/SpamFilter/DNSMX.aspx"
            item.Text = "DNSMX Entry Filter"
            item.Value = "DNSMX Entry Filter"
            Return item
        End Function

        Private Function __BuildControl__control24() As Global.System.Web.UI.WebControls.MenuItem
            Dim item As New Global.System.Web.UI.WebControls.MenuItem()
            item.NavigateUrl = "~/SpamFilter/DNSBlacklistFilter.aspx"
            item.Text = "DNS Blacklist Filter"
            item.Value = "DNS Blacklist Filter"
            Return item
        End Function

        Private Sub __BuildControl__control18(ByVal __ctrl As Global.System.Web.UI.WebControls.MenuItemCollection)
            Dim regExpItem As Global.System.Web.UI.WebControls.MenuItem = Me.__BuildControl__control19()
            __ctrl.Add(regExpItem)
            Dim linksItem As Global.System.Web.UI.WebControls.MenuItem = Me.__BuildControl__control20()
            __ctrl.Add(linksItem)
            Dim charsetItem As Global.System.Web.UI.WebControls.MenuItem = Me.__BuildControl__control21()
            __ctrl.Add(charsetItem)
            Dim attachmentItem As Global.System.Web.UI.WebControls.MenuItem = Me.__BuildControl__control22()
            __ctrl.Add(attachmentItem)
            Dim dnsMxItem As Global.System.Web.UI.WebControls.MenuItem = Me.__BuildControl__control23()
            __ctrl.Add(dnsMxItem)
            Dim blacklistItem As Global.System.Web.UI.WebControls.MenuItem = Me.__BuildControl__control24()
            __ctrl.Add(blacklistItem)
        End Sub

        Private Sub __BuildControl__control25(ByVal __ctrl As Global.System.Web.UI.WebControls.Style)
            __ctrl.CssClass = "menuItemHover"
        End Sub

        Private Function __BuildControlMainMenu() As Global.System.Web.UI.WebControls.Menu
            Dim menu As New Global.System.Web.UI.WebControls.Menu()
            Me.MainMenu = menu
            menu.TemplateControl = Me
            menu.ApplyStyleSheetSkin(Me)
            menu.ID = "MainMenu"
            menu.DynamicEnableDefaultPopOutImage = False
            menu.MaximumDynamicDisplayLevels = 2
            menu.Orientation = Global.System.Web.UI.WebControls.Orientation.Horizontal
            menu.StaticEnableDefaultPopOutImage = False
            CType(menu, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "z-index: 100;" & vbCrLf & "        left: 216px; position: absolute; top: 40px")
            Me.__BuildControl__control12(menu.StaticMenuStyle)
            Me.__BuildControl__control13(menu.StaticMenuItemStyle)
            Me.__BuildControl__control14(menu.DynamicHoverStyle)
            Me.__BuildControl__control15(menu.DynamicMenuStyle)
            Me.__BuildControl__control16(menu.StaticSelectedStyle)
            Me.__BuildControl__control17(menu.DynamicMenuItemStyle)
            Me.__BuildControl__control18(menu.Items)
            Me.__BuildControl__control25(menu.StaticHoverStyle)
            Return menu
        End Function

        Private Sub __BuildControlContent4(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim menu As Global.System.Web.UI.WebControls.Menu
            Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))
            menu = Me.__BuildControlMainMenu()
            parser.AddParsedSubObject(menu)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_charakter_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Charakterset Filter"
            Me.InitializeCulture()
            Me.AddContentTemplate("ContentPlaceHolder1", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent3)))
            Me.AddContentTemplate("ContentPlaceHolder2", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent4)))
            Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return -1743760237
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
