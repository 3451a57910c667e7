' Builds the mailing-list account page's control tree at runtime. FrameworkInitialize attaches the
' shared string resource, then __BuildControlTree sets the master page and registers
' __BuildControlContent1 as the content of ContentPlaceHolder1. That content builder assembles, in
' markup order, the grid, a delete link, sender and recipient labels and text boxes, an add link
' and an error label, with literal HTML pieces in between. Most __BuildControl methods create one
' control, store it in the matching field of the base class so the code-behind can use it, apply
' the skin and set properties. The shared fields are filled by the first constructed instance and
' reused afterwards.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class konto_mailinglists_aspx
        Inherits Global.Mailinglists
        Implements System.Web.IHttpHandler

        ''' <summary>
        ''' Guards the one-time load of the string resource and the dependency list, which all
        ''' instances share.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's literal markup; CreateResourceBasedLiteralControl reads slices of it by
        ''' offset and length once SetStringResourcePointer has attached it in FrameworkInitialize.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the files this page depends on, built once and attached to each instance
        ''' in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Konto/Mailinglists.aspx"
            ' The flag is set last, after both shared values are assigned, so later instances find
            ' them already filled and skip this block.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(3) gives four slots, indexes 0 to 3, one per file listed below:
                ' the page, the master page and the two code files.
                Dim dependencies(3) As String
                dependencies(0) = "~/Konto/Mailinglists.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/Konto/Mailinglists.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' This sits outside the once-only block, so it is applied to every new instance, not
            ' just the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic wiring of events by method name, so Page_Load in the
        ''' code-behind runs only because it is declared with Handles Me.Load.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the label shown when the grid has no rows. Label10 is not stored in a page field,
        ''' so it can be reached only inside the template container. The parsed literal replaces the
        ''' "Label" text set above, so the German notice is what the user sees.
        ''' </summary>
        Private Function __BuildControlLabel10() As Label
            Dim label As New Label()
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label10"
            label.Text = "Label"
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Es wurden noch keine Mailinglisten eingetragen"))
            Return label
        End Function

        ''' <summary>
        ''' Runs each time the empty template is instantiated, so every run creates a fresh label
        ''' inside the container passed in.
        ''' </summary>
        Private Sub __BuildEmptyDataTemplate(ByVal __ctrl As Control)
            Dim emptyLabel As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            emptyLabel = Me.__BuildControlLabel10()
            parser.AddParsedSubObject(emptyLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' One checkbox is created per data row, so it is not kept in a page field; code that reads
        ''' it must find it by the ID "Check" within each row.
        ''' </summary>
        Private Function __BuildControlCheck() As CheckBox
            Dim check As New CheckBox()
            check.TemplateControl = Me
            check.ApplyStyleSheetSkin(Me)
            check.ID = "Check"
            Return check
        End Function

        Private Sub __BuildItemTemplate(ByVal __ctrl As Control)
            Dim check As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            check = Me.__BuildControlCheck()
            parser.AddParsedSubObject(check)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        Private Function __BuildControlTemplateField() As TemplateField
            Dim field As New TemplateField()
            ' The bindable template builder gets Nothing as its extract method, so values from
            ' this template are not pulled back out by two-way binding.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildItemTemplate), Nothing)
            Return field
        End Function

        Private Sub __BuildColumns(ByVal __ctrl As DataControlFieldCollection)
            ' The grid gets exactly one declared column, the checkbox template; data columns come
            ' from auto-generation, which is left at its default here.
            Dim field As TemplateField = Me.__BuildControlTemplateField()
            __ctrl.Add(field)
        End Sub

        Private Sub __BuildRowStyle(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "row1"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        Private Sub __BuildHeaderStyle(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-header"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        Private Sub __BuildPagerStyle(ByVal __ctrl As TableItemStyle)
            __ctrl.Font.Size = FontUnit.Small
        End Sub

        Private Function __BuildControlGVMailingList() As GridView
            Dim grid As New GridView()
            ' The field is assigned before any properties are set, so the code-behind works with
            ' the same instance that the page renders.
            Me.GVMailingList = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            ' The grid calls this builder only when the bound data has no rows.
            grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildEmptyDataTemplate))
            grid.ID = "GVMailingList"
            ' Paging raises PageIndexChanging, which the code-behind handles by rebinding. With
            ' PageSize 15, 40 entries give 3 pages of 15, 15 and 10 rows.
            grid.AllowSorting = True
            grid.BorderColor = System.Drawing.Color.White
            grid.BorderStyle = BorderStyle.None
            grid.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            grid.CellPadding = 2
            grid.PageSize = 15
            grid.Width = New Unit(100.0R, UnitType.Percentage)
            grid.AllowPaging = True
            ' Columns and styles are filled after the scalar properties; each helper writes into a
            ' collection or style object that the grid already owns.
            Me.__BuildColumns(grid.Columns)
            Me.__BuildRowStyle(grid.RowStyle)
            Me.__BuildHeaderStyle(grid.HeaderStyle)
            Me.__BuildPagerStyle(grid.PagerStyle)
            Return grid
        End Function

        Private Function __BuildControlLinkButton1() As LinkButton
            Dim button As New LinkButton()
            Me.LinkButton1 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton1"
            Dim parser As IParserAccessor = button
            ' The parsed literal becomes the link's visible text; no Click handler is attached
            ' here.
            parser.AddParsedSubObject(New LiteralControl("löschen"))
            Return button
        End Function

        Private Function __BuildControlLabel1() As Label
            Dim label As New Label()
            Me.Label1 = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label1"
            label.Text = "Absender:"
            Return label
        End Function

        Private Function __BuildControlLabel2() As Label
            Dim label As New Label()
            Me.Label2 = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label2"
            label.Text = "Empfänger:"
            Return label
        End Function

        Private Function __BuildControlTextBox1() As TextBox
            Dim textBox As New TextBox()
            Me.TextBox1 = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox1"
            textBox.Width = New Unit(144.0R, UnitType.Pixel)
            Return textBox
        End Function

        Private Function __BuildControlTextBox2() As TextBox
            Dim textBox As New TextBox()
            Me.TextBox2 = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox2"
            Return textBox
        End Function

        Private Function __BuildControlLinkButton2() As LinkButton
            Dim button As New LinkButton()
            Me.LinkButton2 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton2"
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl("Mailingliste hinzufügen"))
            Return button
        End Function

        Private Function __BuildControllblError() As Label
            Dim label As New Label()
            Me.lblError = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            label.ID = "lblError"
            label.ForeColor = System.Drawing.Color.DarkRed
            Return label
        End Function

        ''' <summary>
        ''' The order of the AddParsedSubObject calls is the render order, so moving one call moves
        ''' that control in the output.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim grid As GridView
            Dim deleteButton As LinkButton
            Dim senderLabel As Label, recipientLabel As Label
            Dim senderBox As TextBox, recipientBox As TextBox
            Dim addButton As LinkButton
            Dim errorLabel As Label
            Dim parser As IParserAccessor = __ctrl
            ' Literal HTML is read from the shared resource as consecutive (offset, length)
            ' slices: 0+508=508, 508+658=1166, 1166+261=1427, which are exactly the offsets where
            ' the later calls begin.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 508, True))
            grid = Me.__BuildControlGVMailingList()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(508, 658, True))
            deleteButton = Me.__BuildControlLinkButton1()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "        <hr size=""1"" style=""width: 100%; height: 1px"" width=""500"" />" & vbCrLf & "        &nbsp;<br />" & vbCrLf & "        "))
            senderLabel = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(senderLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1166, 261, True))
            recipientLabel = Me.__BuildControlLabel2()
            parser.AddParsedSubObject(recipientLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "        "))
            senderBox = Me.__BuildControlTextBox1()
            parser.AddParsedSubObject(senderBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "        &nbsp; &nbsp; &nbsp;&nbsp;" & vbCrLf & "        "))
            recipientBox = Me.__BuildControlTextBox2()
            parser.AddParsedSubObject(recipientBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;" & vbCrLf & "        "))
            addButton = Me.__BuildControlLinkButton2()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1427, 851, True))
            errorLabel = Me.__BuildControllblError()
            parser.AddParsedSubObject(errorLabel)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The master page and title are set before the content template is registered; the content
        ''' itself is built later, when the master page instantiates its placeholder.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As konto_mailinglists_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Mailingliste"
            Me.InitializeCulture()
            ' The key must match the placeholder ID in the master page, or the content has nowhere
            ' to go.
            Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' This must run before the content is built, because the resource-based literals read
            ' their markup through this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so later reads of form, query string and cookie values
            ' are checked for potentially dangerous markup.
            Me.Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return -1253639855
        End Function

        ''' <summary>
        ''' Leaves request processing entirely to the base page pipeline.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
