' Builds the Blackliste page on top of the newaccountblack base class. The first constructor call
' loads shared resources once, and FrameworkInitialize then assembles the control tree that fills
' two content placeholders of ~/MasterPage.master. The first placeholder holds a Global/Extern
' radio list, a paged and sortable grid with a checkbox per row, name and email text boxes, insert
' and delete buttons, an error label and an info label. Each of these is stored in a same-named
' inherited field so the page's code can reach it. No data is loaded and no events are handled in
' this class.
Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class spamfilter_blacklist_aspx
        Inherits Global.newaccountblack
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' These shared fields are set once by the first constructor call, so later instances reuse
        ''' the same string resource and dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            Me.AppRelativeVirtualPath = "~/SpamFilter/Blacklist.aspx"
            If Not __initialized Then
                ' This text block is what CreateResourceBasedLiteralControl later reads by offset
                ' and length.
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 3 gives four slots, one for each file listed below.
                Dim dependencies As String() = New String(3) {}
                dependencies(0) = "~/SpamFilter/Blacklist.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SpamFilter/Blacklist.aspx.vb"
                ' Wrapping the list once lets every instance pass the same object to
                ' AddWrappedFileDependencies.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' This is set on every construction, outside the one-time block, so each instance gets
            ' it; ScriptTimeout is measured in seconds.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False turns off automatic binding of handlers named like Page_Load, so page events run
        ''' only if they are wired explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function __BuildControl__control3() As System.Web.UI.WebControls.ListItem
            Dim item As New System.Web.UI.WebControls.ListItem()
            item.Text = "Global"
            Return item
        End Function

        Private Function __BuildControl__control4() As System.Web.UI.WebControls.ListItem
            Dim item As New System.Web.UI.WebControls.ListItem()
            item.Text = "Extern"
            Return item
        End Function

        ''' <summary>
        ''' Global is added before Extern. Neither item sets Value, so each item's Value reads back
        ''' as its Text.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)
            Dim globalItem As System.Web.UI.WebControls.ListItem = __BuildControl__control3()
            __ctrl.Add(globalItem)
            Dim externItem As System.Web.UI.WebControls.ListItem = __BuildControl__control4()
            __ctrl.Add(externItem)
        End Sub

        ''' <summary>
        ''' In every builder, ApplyStyleSheetSkin runs before the properties that follow it, so
        ''' values set explicitly there override theme skin settings.
        ''' </summary>
        Private Function __BuildControlRadioButtonList1() As System.Web.UI.WebControls.RadioButtonList
            Dim ctrl As New System.Web.UI.WebControls.RadioButtonList()
            RadioButtonList1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadioButtonList1"
            ctrl.RepeatDirection = System.Web.UI.WebControls.RepeatDirection.Horizontal
            __BuildControl__control2(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the message label that is shown when the grid has no rows.
        ''' </summary>
        Private Function __BuildControl__control6() As System.Web.UI.WebControls.Label
            Dim ctrl As New System.Web.UI.WebControls.Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label10"
            ctrl.Text = "Label"
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            ' Label turns a literal sub-object into its Text, so this German message replaces the
            ' placeholder text Label set just above.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Es wurde kein Absender in die Blackliste eingetragen."))
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the empty-data template; the whitespace literals around the label only keep the
        ''' markup's indentation.
        ''' </summary>
        Private Sub __BuildControl__control5(ByVal __ctrl As System.Web.UI.Control)
            Dim label As System.Web.UI.WebControls.Label
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
            label = __BuildControl__control6()
            parser.AddParsedSubObject(label)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' The checkbox has the fixed ID Check. Each grid row gets its own instance inside its own
        ''' naming container, so code must find it per row with FindControl.
        ''' </summary>
        Private Function __BuildControl__control10() As System.Web.UI.WebControls.CheckBox
            Dim ctrl As New System.Web.UI.WebControls.CheckBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Check"
            Return ctrl
        End Function

        Private Sub __BuildControl__control9(ByVal __ctrl As System.Web.UI.Control)
            Dim checkBox As System.Web.UI.WebControls.CheckBox
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
            checkBox = __BuildControl__control10()
            parser.AddParsedSubObject(checkBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Passing Nothing as the extract-values method means the template gives no values back for
        ''' two-way binding; it only renders the checkbox.
        ''' </summary>
        Private Function __BuildControl__control8() As System.Web.UI.WebControls.TemplateField
            Dim field As New System.Web.UI.WebControls.TemplateField()
            field.ItemTemplate = New System.Web.UI.CompiledBindableTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control9), Nothing)
            Return field
        End Function

        ''' <summary>
        ''' Only this checkbox column is declared. AutoGenerateColumns keeps its default, so the
        ''' data source's columns follow this one.
        ''' </summary>
        Private Sub __BuildControl__control7(ByVal __ctrl As System.Web.UI.WebControls.DataControlFieldCollection)
            Dim field As System.Web.UI.WebControls.TemplateField = __BuildControl__control8()
            __ctrl.Add(field)
        End Sub

        ''' <summary>
        ''' The row, header and pager styles are applied in that order by __BuildControlGVBlack;
        ''' rows and header are centered, and the pager only gets a smaller font.
        ''' </summary>
        Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.CssClass = "row1"
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        End Sub

        Private Sub __BuildControl__control12(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.CssClass = "grid-header"
            __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        End Sub

        Private Sub __BuildControl__control13(ByVal __ctrl As System.Web.UI.WebControls.TableItemStyle)
            __ctrl.Font.Size = System.Web.UI.WebControls.FontUnit.Small
        End Sub

        ''' <summary>
        ''' Paging splits the bound rows into pages of 15. For example, 40 rows give pages of 15, 15
        ''' and 10, so the pager shows 3 pages. Sorting only makes the header links raise the sort
        ''' event; ordering the data is left to whatever handles that event.
        ''' </summary>
        Private Function __BuildControlGVBlack() As System.Web.UI.WebControls.GridView
            Dim ctrl As New System.Web.UI.WebControls.GridView()
            GVBlack = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' The empty-data template replaces the whole grid when the bound source has no rows.
            ctrl.EmptyDataTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control5))
            ctrl.ID = "GVBlack"
            ctrl.AllowSorting = True
            ctrl.BorderColor = System.Drawing.Color.White
            ctrl.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
            ' A zero-pixel width with no border style leaves the grid without a visible border,
            ' and a width of 100 percent stretches it to its container.
            ctrl.BorderWidth = New System.Web.UI.WebControls.Unit(0.0R, System.Web.UI.WebControls.UnitType.Pixel)
            ctrl.CellPadding = 2
            ctrl.PageSize = 15
            ctrl.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
            ctrl.AllowPaging = True
            __BuildControl__control7(ctrl.Columns)
            __BuildControl__control11(ctrl.RowStyle)
            __BuildControl__control12(ctrl.HeaderStyle)
            __BuildControl__control13(ctrl.PagerStyle)
            Return ctrl
        End Function

        Private Function __BuildControlLabel1() As System.Web.UI.WebControls.Label
            Dim ctrl As New System.Web.UI.WebControls.Label()
            Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.Text = "Name:"
            Return ctrl
        End Function

        Private Function __BuildControlLabel2() As System.Web.UI.WebControls.Label
            Dim ctrl As New System.Web.UI.WebControls.Label()
            Label2 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label2"
            ctrl.Text = "Email:"
            Return ctrl
        End Function

        Private Function __BuildControltxtName() As System.Web.UI.WebControls.TextBox
            Dim ctrl As New System.Web.UI.WebControls.TextBox()
            txtName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtName"
            Return ctrl
        End Function

        Private Function __BuildControltxtMail() As System.Web.UI.WebControls.TextBox
            Dim ctrl As New System.Web.UI.WebControls.TextBox()
            txtMail = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtMail"
            Return ctrl
        End Function

        Private Function __BuildControlbtnInsert() As System.Web.UI.WebControls.Button
            Dim ctrl As New System.Web.UI.WebControls.Button()
            btnInsert = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnInsert"
            ctrl.Text = "Eintragen"
            Return ctrl
        End Function

        Private Function __BuildControlbtnDelete() As System.Web.UI.WebControls.Button
            Dim ctrl As New System.Web.UI.WebControls.Button()
            btnDelete = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnDelete"
            ctrl.Text = "Löschen"
            Return ctrl
        End Function

        ''' <summary>
        ''' Dark red sets this label apart for error text. It starts empty, so nothing shows until
        ''' code sets its text.
        ''' </summary>
        Private Function __BuildControllblError() As System.Web.UI.WebControls.Label
            Dim ctrl As New System.Web.UI.WebControls.Label()
            lblError = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblError"
            ctrl.ForeColor = System.Drawing.Color.DarkRed
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts with the literal text Infomessage, which renders as is unless code replaces or
        ''' hides it.
        ''' </summary>
        Private Function __BuildControlInfomessage() As System.Web.UI.WebControls.Label
            Dim ctrl As New System.Web.UI.WebControls.Label()
            Infomessage = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Infomessage"
            ctrl.Text = "Infomessage"
            Return ctrl
        End Function

        ''' <summary>
        ''' Children are added in the order they render, so moving a builder call moves its control
        ''' in the HTML. The labels, text boxes and buttons sit in table cells; the cells open in
        ''' resource blocks and close in the literals below.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim radioList As System.Web.UI.WebControls.RadioButtonList
            Dim infoLabel As System.Web.UI.WebControls.Label
            Dim grid As System.Web.UI.WebControls.GridView
            Dim nameLabel, mailLabel As System.Web.UI.WebControls.Label
            Dim nameBox, mailBox As System.Web.UI.WebControls.TextBox
            Dim insertButton, deleteButton As System.Web.UI.WebControls.Button
            Dim errorLabel As System.Web.UI.WebControls.Label
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' Each resource call reads a markup block by offset and length. The blocks are
            ' contiguous: 5394 plus 818 gives 6212, and 6212 plus 404 gives 6616.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5394, 818, True))
            radioList = __BuildControlRadioButtonList1()
            parser.AddParsedSubObject(radioList)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />" & vbCrLf & "                    "))
            grid = __BuildControlGVBlack()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6212, 404, True))
            nameLabel = __BuildControlLabel1()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6616, 260, True))
            mailLabel = __BuildControlLabel2()
            parser.AddParsedSubObject(mailLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />" & vbCrLf & "                    "))
            nameBox = __BuildControltxtName()
            parser.AddParsedSubObject(nameBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "                    "))
            mailBox = __BuildControltxtMail()
            parser.AddParsedSubObject(mailBox)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "                <td colspan=""2"" style=""vertical-align: bottom"">" & vbCrLf & "                    "))
            insertButton = __BuildControlbtnInsert()
            parser.AddParsedSubObject(insertButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            deleteButton = __BuildControlbtnDelete()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td style=""vertical-align: bottom; width: 464px; height: 15px;"">" & vbCrLf & "                    "))
            errorLabel = __BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            ' This literal closes the table, a div and the fieldset, so the info label below
            ' renders outside the fieldset.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>" & vbCrLf & "                <td colspan=""2"" style=""vertical-align: bottom; height: 15px;"">" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        &nbsp;" & vbCrLf & "        <br />" & vbCrLf & "    </div>" & vbCrLf & "    </fieldset>" & vbCrLf & "         "))
            infoLabel = __BuildControlInfomessage()
            parser.AddParsedSubObject(infoLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The second placeholder gets only a non-breaking space.
        ''' </summary>
        Private Sub __BuildControlContent2(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    &nbsp;" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The master page is set here while the tree is built, before the page's PreInit stage,
        ''' after which it can no longer change. The placeholder IDs below must match
        ''' ContentPlaceHolder controls in the master, or the page fails to find them.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_blacklist_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Blackliste"
            ' InitializeCulture is called before any content template is registered or any control
            ' is built.
            InitializeCulture()
            AddContentTemplate("ContentPlaceHolder1", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
            AddContentTemplate("ContentPlaceHolder2", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' These are top-level whitespace literals; with a master page, only whitespace is
            ' allowed outside the content templates.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters here: the string resource pointer must be set before the tree is built,
        ''' because the resource-based literals read from it.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Registers the four files listed in the constructor, so a change to any of them
            ' invalidates this page.
            AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput makes later reads of form, query string and cookie values check for
            ' markup-like content and throw HttpRequestValidationException on a match.
            Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed number for this page type; it is not computed from the instance.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -896380557
        End Function

        ''' <summary>
        ''' Passes the request straight to the base page handling, which runs the page life cycle,
        ''' including FrameworkInitialize above.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext) Implements System.Web.IHttpHandler.ProcessRequest
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
