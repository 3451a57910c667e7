' Builds and serves a license registration page whose content is placed into the master page's
' ContentPlaceHolder1 slot. The constructor fills three shared fields once per application domain.
' FrameworkInitialize then does four things in order: it points the page at the shared string
' resource, builds the control tree, registers the file dependencies and turns on request
' validation. The tree builder registers __BuildControlContent1 as a template, and that template
' calls one small builder per control with literal markup between the calls, so call order is
' render order. Each builder stores its control in a field inherited from registrieren, where the
' page logic can reach it, and a small factory class at the end creates page instances without
' reflection.
Option Strict Off
Option Explicit On

Imports System
Imports System.Security.Permissions
Imports System.Web
Imports System.Web.Caching
Imports System.Web.SessionState
Imports System.Web.Profile
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.HtmlControls

Namespace ASP
    
    ''' <summary>
    ''' Page class served for ~/Info/registrieren.aspx; it inherits its fields and page logic from
    ''' registrieren and adds only the construction of the controls declared in markup.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()>  _
    Public Class info_registrieren_aspx
        Inherits registrieren
        Implements System.Web.IHttpHandler
        
        ''' <summary>
        ''' Shared by every instance and set once the first construction has loaded the resource and
        ''' the dependency list, so later constructions skip that work.
        ''' </summary>
        Private Shared __initialized As Boolean
        
        ''' <summary>
        ''' Holds the page's static markup text read by ReadStringResource;
        ''' CreateResourceBasedLiteralControl cuts literals out of it by offset and length once
        ''' SetStringResourcePointer has pointed the page at it.
        ''' </summary>
        Private Shared __stringResource As Object
        
        ''' <summary>
        ''' Wrapped form of the four dependency paths listed in the constructor, built once and
        ''' handed to AddWrappedFileDependencies by every instance.
        ''' </summary>
        Private Shared __fileDependencies As Object
        
        ''' <summary>
        ''' ASP.NET creates a new page instance for each request, so this runs per request, while
        ''' the block guarded by __initialized runs only on the first construction.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Sets the page's own application-relative path, against which relative URLs inside
            ' the page are resolved; it is assigned before any other setup.
            Me.AppRelativeVirtualPath = "~/Info/registrieren.aspx"
            ' Only the first construction loads the shared values, and __initialized is set last,
            ' after both shared fields hold their values.
            If (Not __initialized) Then
                __stringResource = Me.ReadStringResource
                ' In Visual Basic the bound 3 is the upper index, so the array has four slots, 0
                ' to 3, matching the four assignments below.
                Dim dependencies(3) As String
                dependencies(0) = "~/Info/registrieren.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/Info/registrieren.aspx.vb"
                ' The page, its master page and the code-behind file of each are wrapped together,
                ' so a later instance reuses the same object instead of rebuilding the list.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = true
            End If
            ' ScriptTimeout is measured in seconds and applies to the current request; unlike the
            ' shared setup above, it is assigned on every construction.
            Server.ScriptTimeout = 30000000
        End Sub
        
        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not bound by method name, so page
        ''' events reach the logic in registrieren only through explicit wiring such as Handles
        ''' clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Dim autoEvents As Boolean = false
                Return autoEvents
            End Get
        End Property
        
        ''' <summary>
        ''' Every Label builder follows the same steps: create the control, store it in the
        ''' inherited field, make this page its template control, apply the stylesheet skin, then
        ''' set ID and text.
        ''' </summary>
        Private Function __BuildControllbl5() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            ' The field is assigned before any property is set, so the inherited field and the
            ' control tree refer to the same object.
            Me.lbl5 = label1
            label1.TemplateControl = Me
            ' The stylesheet skin is applied before the declared properties, so the ID and Text
            ' set below win over any skin value for the same property.
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lbl5"
            label1.Text = "Lizenzstatus:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Carries the same caption as lbl5 but is a separate control with its own ID, placed after
        ''' it in the layout built by __BuildControlContent1.
        ''' </summary>
        Private Function __BuildControllbl2() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lbl2 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lbl2"
            label1.Text = "Lizenzstatus:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Starts with the text "Label"; that text is rendered as it stands unless lblstatus.Text
        ''' is changed before rendering.
        ''' </summary>
        Private Function __BuildControllblstatus() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lblstatus = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lblstatus"
            label1.Text = "Label"
            __ctrl = label1
            Return __ctrl
        End Function
        
        Private Function __BuildControllbl4() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lbl4 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lbl4"
            label1.Text = "Registrierungsdatum:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Value label for the registration date caption in lbl4; like lblstatus, it starts with
        ''' the text "Label".
        ''' </summary>
        Private Function __BuildControllbldate() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lbldate = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lbldate"
            label1.Text = "Label"
            __ctrl = label1
            Return __ctrl
        End Function
        
        Private Function __BuildControllbl3() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lbl3 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lbl3"
            label1.Text = "Verfügbare Clientlizenzen:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Value label placed after the lbl3 caption; it starts with "Label" until its Text is
        ''' replaced.
        ''' </summary>
        Private Function __BuildControllblClientsAvailable() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lblClientsAvailable = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lblClientsAvailable"
            label1.Text = "Label"
            __ctrl = label1
            Return __ctrl
        End Function
        
        Private Function __BuildControllbl1() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lbl1 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lbl1"
            label1.Text = "Anzahl der Clients:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Value label placed after the lbl1 caption; it also starts with "Label".
        ''' </summary>
        Private Function __BuildControllblClientsAll() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lblClientsAll = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lblClientsAll"
            label1.Text = "Label"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Heading label of the second block, placed right after the resource slice that starts at
        ''' offset 596.
        ''' </summary>
        Private Function __BuildControlLabel10() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.Label10 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "Label10"
            label1.Text = "Lizenzinformationen:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' The caption is split over two source lines with &amp; and a line continuation; the two
        ''' parts join into one constant string.
        ''' </summary>
        Private Function __BuildControlLabel11() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.Label11 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "Label11"
            label1.Text = "Um diese Version von Lanmetor MCS zu registrieren, tragen Sie bitte Ihre Lizenzkey i"& _ 
                "n das dafür vorgesehene Feld ein."
            __ctrl = label1
            Return __ctrl
        End Function
        
        Private Function __BuildControlLabel12() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.Label12 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "Label12"
            label1.Text = "Registrierungstyp:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        Private Function __BuildControlLabel13() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.Label13 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "Label13"
            label1.Text = "Lizenzkey:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' This item is not stored in a field and is reachable only through ddlType.Items; Value is
        ''' what SelectedValue returns on postback, Text is what the user sees.
        ''' </summary>
        Private Function __BuildControl__control3() As System.Web.UI.WebControls.ListItem
            Dim __ctrl As System.Web.UI.WebControls.ListItem
            Dim listitem1 As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
            listitem1.Value = "Http Request"
            listitem1.Text = "Registrierung über Http Request"
            __ctrl = listitem1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' With this item chosen, ddlType.SelectedValue is "Email" and SelectedItem.Text is "Email
        ''' Registrierung".
        ''' </summary>
        Private Function __BuildControl__control4() As System.Web.UI.WebControls.ListItem
            Dim __ctrl As System.Web.UI.WebControls.ListItem
            Dim listitem1 As System.Web.UI.WebControls.ListItem = New System.Web.UI.WebControls.ListItem()
            listitem1.Value = "Email"
            listitem1.Text = "Email Registrierung"
            __ctrl = listitem1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Adds the two items in order, so "Http Request" sits at index 0 and is the selected item
        ''' when no other selection has been made.
        ''' </summary>
        Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)
            Dim listitem As System.Web.UI.WebControls.ListItem
            listitem = Me.__BuildControl__control3
            __ctrl.Add(listitem)
            listitem = Me.__BuildControl__control4
            __ctrl.Add(listitem)
        End Sub
        
        ''' <summary>
        ''' Builds the registration-type drop-down and fills its Items through
        ''' __BuildControl__control2 before returning it.
        ''' </summary>
        Private Function __BuildControlddlType() As System.Web.UI.WebControls.DropDownList
            Dim __ctrl As System.Web.UI.WebControls.DropDownList
            Dim dropdownlist1 As System.Web.UI.WebControls.DropDownList = New System.Web.UI.WebControls.DropDownList()
            Me.ddlType = dropdownlist1
            dropdownlist1.TemplateControl = Me
            dropdownlist1.ApplyStyleSheetSkin(Me)
            dropdownlist1.ID = "ddlType"
            ' With AutoPostBack the form is submitted as soon as the selection changes, not only
            ' when a button is clicked.
            dropdownlist1.AutoPostBack = true
            ' 240 pixels wide, slightly wider than the 232-pixel text boxes below it.
            dropdownlist1.Width = New System.Web.UI.WebControls.Unit(240, System.Web.UI.WebControls.UnitType.Pixel)
            Me.__BuildControl__control2(dropdownlist1.Items)
            __ctrl = dropdownlist1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Text box for the license key; it has no validator or length limit set here.
        ''' </summary>
        Private Function __BuildControltxtLizkey() As System.Web.UI.WebControls.TextBox
            Dim __ctrl As System.Web.UI.WebControls.TextBox
            Dim textbox1 As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
            Me.txtLizkey = textbox1
            textbox1.TemplateControl = Me
            textbox1.ApplyStyleSheetSkin(Me)
            textbox1.ID = "txtLizkey"
            textbox1.Width = New System.Web.UI.WebControls.Unit(232, System.Web.UI.WebControls.UnitType.Pixel)
            __ctrl = textbox1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Starts hidden; a control with Visible set to False renders no markup at all until
        ''' Visible is set to True.
        ''' </summary>
        Private Function __BuildControllblmail() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lblmail = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lblmail"
            label1.Text = "Email Adresse:"
            label1.Visible = false
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Mail text box placed after lblmail; like that label, it starts hidden and renders
        ''' nothing while Visible is False.
        ''' </summary>
        Private Function __BuildControltxtMail() As System.Web.UI.WebControls.TextBox
            Dim __ctrl As System.Web.UI.WebControls.TextBox
            Dim textbox1 As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
            Me.txtMail = textbox1
            textbox1.TemplateControl = Me
            textbox1.ApplyStyleSheetSkin(Me)
            textbox1.ID = "txtMail"
            textbox1.Width = New System.Web.UI.WebControls.Unit(232, System.Web.UI.WebControls.UnitType.Pixel)
            ' Hidden together with lblmail, so the caption and the input appear or stay away as a
            ' pair only if both flags are changed.
            textbox1.Visible = false
            __ctrl = textbox1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Caption for the file row that lblFile and the file input fill.
        ''' </summary>
        Private Function __BuildControlLabel14() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.Label14 = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "Label14"
            label1.Text = "Lizenzfile:"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' The starting text is supplied as parsed literal content instead of through the Text
        ''' property.
        ''' </summary>
        Private Function __BuildControllblFile() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lblFile = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lblFile"
            Dim parser As System.Web.UI.IParserAccessor = CType(label1,System.Web.UI.IParserAccessor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Keine Datei ausgewählt"))
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Builds the license-update button; it is placed right after the resource slice that
        ''' starts at offset 1615.
        ''' </summary>
        Private Function __BuildControlbtnLizUpdate() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            Dim button1 As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
            Me.btnLizUpdate = button1
            button1.TemplateControl = Me
            button1.ApplyStyleSheetSkin(Me)
            button1.ID = "btnLizUpdate"
            button1.Text = "Lizenzupdate"
            ' Clicking this button does not trigger page validation, so validators do not run for
            ' its postback.
            button1.CausesValidation = false
            __ctrl = button1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Keeps the default CausesValidation of True, unlike btnLizUpdate above.
        ''' </summary>
        Private Function __BuildControlbtnReg() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            Dim button1 As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
            Me.btnReg = button1
            button1.TemplateControl = Me
            button1.ApplyStyleSheetSkin(Me)
            button1.ID = "btnReg"
            button1.Text = "Registrieren"
            __ctrl = button1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Creates a FileUpload control; the file chosen in the browser arrives only with the
        ''' postback that submits the form.
        ''' </summary>
        Private Function __BuildControlbtnLizfile() As System.Web.UI.WebControls.FileUpload
            Dim __ctrl As System.Web.UI.WebControls.FileUpload
            Dim fileupload1 As System.Web.UI.WebControls.FileUpload = New System.Web.UI.WebControls.FileUpload()
            Me.btnLizfile = fileupload1
            fileupload1.TemplateControl = Me
            fileupload1.ApplyStyleSheetSkin(Me)
            fileupload1.ID = "btnLizfile"
            __ctrl = fileupload1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Dark red text with no initial text, so it renders as an empty element until its Text is
        ''' set.
        ''' </summary>
        Private Function __BuildControllblerror() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.lblerror = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "lblerror"
            ' System.Drawing.Color is used here, so the page needs a reference to System.Drawing.
            label1.ForeColor = System.Drawing.Color.DarkRed
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' No text or style is set, so its look comes only from the skin and from later assignments
        ''' to its properties.
        ''' </summary>
        Private Function __BuildControlInfomessage() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            Dim label1 As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            Me.Infomessage = label1
            label1.TemplateControl = Me
            label1.ApplyStyleSheetSkin(Me)
            label1.ID = "Infomessage"
            __ctrl = label1
            Return __ctrl
        End Function
        
        ''' <summary>
        ''' Runs when the master page instantiates the content template into ContentPlaceHolder1;
        ''' each child is appended right after the markup before it, so swapping two calls reorders
        ''' the page output.
        ''' </summary>
        Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
            ' Resource slices are given as offset and length into the shared string: 0 with 596
            ' ends at 596, the start of the next slice; the last argument marks the slice as
            ' ASCII-only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 596, true))
            Dim lbl5 As System.Web.UI.Control = Me.__BuildControllbl5
            parser.AddParsedSubObject(lbl5)
            ' Short markup stays inline as LiteralControl strings; ChrW(13) & ChrW(10) is a
            ' carriage return plus line feed, which keeps the source line breaks in the output.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lbl2 As System.Web.UI.Control = Me.__BuildControllbl2
            parser.AddParsedSubObject(lbl2)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp;"))
            Dim lblstatus As System.Web.UI.Control = Me.__BuildControllblstatus
            parser.AddParsedSubObject(lblstatus)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lbl4 As System.Web.UI.Control = Me.__BuildControllbl4
            parser.AddParsedSubObject(lbl4)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lbldate As System.Web.UI.Control = Me.__BuildControllbldate
            parser.AddParsedSubObject(lbldate)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;<br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lbl3 As System.Web.UI.Control = Me.__BuildControllbl3
            parser.AddParsedSubObject(lbl3)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lblClientsAvailable As System.Web.UI.Control = Me.__BuildControllblClientsAvailable
            parser.AddParsedSubObject(lblClientsAvailable)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lbl1 As System.Web.UI.Control = Me.__BuildControllbl1
            parser.AddParsedSubObject(lbl1)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp;&nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lblClientsAll As System.Web.UI.Control = Me.__BuildControllblClientsAll
            parser.AddParsedSubObject(lblClientsAll)
            ' Offset 596 plus length 324 gives 920, the start of the slice added before Label12,
            ' so the slices follow each other without gaps.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(596, 324, true))
            Dim Label10 As System.Web.UI.Control = Me.__BuildControlLabel10
            parser.AddParsedSubObject(Label10)
            ' Closes the current table row and opens a centered cell that spans three columns for
            ' Label11.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    <br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            <tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                <td colspan=""3"" style=""text-align: center"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim Label11 As System.Web.UI.Control = Me.__BuildControlLabel11
            parser.AddParsedSubObject(Label11)
            ' 920 plus 311 gives 1231, the start of the next slice.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(920, 311, true))
            Dim Label12 As System.Web.UI.Control = Me.__BuildControlLabel12
            parser.AddParsedSubObject(Label12)
            ' 1231 plus 384 gives 1615, the start of the slice after lblFile, which with length
            ' 351 ends at 1966.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1231, 384, true))
            Dim Label13 As System.Web.UI.Control = Me.__BuildControlLabel13
            parser.AddParsedSubObject(Label13)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            ' The drop-down is built here; its items come from __BuildControl__control2, inside
            ' its own builder.
            Dim ddlType As System.Web.UI.Control = Me.__BuildControlddlType
            parser.AddParsedSubObject(ddlType)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim txtLizkey As System.Web.UI.Control = Me.__BuildControltxtLizkey
            parser.AddParsedSubObject(txtLizkey)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lblmail As System.Web.UI.Control = Me.__BuildControllblmail
            parser.AddParsedSubObject(lblmail)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim txtMail As System.Web.UI.Control = Me.__BuildControltxtMail
            parser.AddParsedSubObject(txtMail)
            ' Closes the row that holds the key and mail inputs and opens the row for the file
            ' caption and buttons.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            <tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                <td colspan=""3"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim Label14 As System.Web.UI.Control = Me.__BuildControlLabel14
            parser.AddParsedSubObject(Label14)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim lblFile As System.Web.UI.Control = Me.__BuildControllblFile
            parser.AddParsedSubObject(lblFile)
            ' The last resource slice, offset 1615 and length 351, fills the markup between
            ' lblFile and btnLizUpdate.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1615, 351, true))
            Dim btnLizUpdate As System.Web.UI.Control = Me.__BuildControlbtnLizUpdate
            parser.AddParsedSubObject(btnLizUpdate)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp;&nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim btnReg As System.Web.UI.Control = Me.__BuildControlbtnReg
            parser.AddParsedSubObject(btnReg)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    &nbsp; &nbsp; &nbsp;&nbsp; &nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))
            Dim btnLizfile As System.Web.UI.Control = Me.__BuildControlbtnLizfile
            parser.AddParsedSubObject(btnLizfile)
            ' Closes the button row and opens a left-aligned cell that spans three columns for
            ' lblerror.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            <tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                <td colspan=""3"" style=""text-align: left"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"      "))
            Dim lblerror As System.Web.UI.Control = Me.__BuildControllblerror
            parser.AddParsedSubObject(lblerror)
            ' Closes the table, a div and the fieldset; Infomessage follows outside the fieldset.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;</td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        </table>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"    </div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"    </fieldset>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"      &nbsp;&nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"      "))
            Dim Infomessage As System.Web.UI.Control = Me.__BuildControlInfomessage
            parser.AddParsedSubObject(Infomessage)
            ' Last literal of the template; it closes the outer div and ends the content for
            ' ContentPlaceHolder1.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("&nbsp;<br />"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"      &nbsp;&nbsp;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"      </div>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"    "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)))
        End Sub
        
        ''' <summary>
        ''' Sets page-level attributes and registers the content template; the template delegate
        ''' itself runs later, when the master page builds its placeholders.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As info_registrieren_aspx)
            ' MasterPageFile may be set only up to the PreInit stage; setting it here, during
            ' FrameworkInitialize, is well within that limit.
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Registrierung"
            ' Culture is initialized before any content control exists, so a culture chosen there
            ' applies to everything created after it.
            Me.InitializeCulture
            ' The key must equal the ID of a ContentPlaceHolder in the master page, or the master
            ' page cannot place this content.
            Me.AddContentTemplate("ContentPlaceHolder1", New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControlContent1))
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
            ' Only whitespace is added directly to the page, since its visible content lives in
            ' the template.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)))
        End Sub
        
        ''' <summary>
        ''' Page.ProcessRequest calls this once per instance; the order of the steps matters.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize
            ' The pointer has to be set before any CreateResourceBasedLiteralControl call, because
            ' the offsets such as 596 and 920 are counted from this start.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the shared dependency list with this instance, so changes to the page,
            ' master page or code-behind files are tracked.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation; form, query string and cookie values are checked when
            ' first read, and markup-like input then raises HttpRequestValidationException.
            Me.Request.ValidateInput
        End Sub
        
        ''' <summary>
        ''' Returns a fixed value for this page type, which the framework uses when checking view
        ''' state posted back to the page.
        ''' </summary>
        Public Overrides Function GetTypeHashCode() As Integer
            Dim hash As Integer = 1643036324
            Return hash
        End Function
        
        ''' <summary>
        ''' Delegates to Page.ProcessRequest, which runs the page lifecycle for the request,
        ''' including FrameworkInitialize.
        ''' </summary>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace

Namespace __ASP
    
    '''<summary>
    '''Klasse, die als Schnelle Objektfabrik dient. Wird von der Seitenimplementierung verwendet, um 
    '''schnellere Objekterstellung zu ermöglichen (nicht auf Reflektion basierend).
    '''</summary>
    Friend Class FastObjectFactory_app_web_registrieren_aspx_fa0c04cf
        
        ''' <summary>
        ''' The private constructor allows no instances; the class is used only through its shared
        ''' method.
        ''' </summary>
        Private Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Returns a new page instance on every call, typed As Object, so the caller casts it to
        ''' the handler or page type it needs.
        ''' </summary>
        Public Shared Function Create_ASP_info_registrieren_aspx() As Object
            Dim o As Object
            o = New ASP.info_registrieren_aspx
            Return o
        End Function
    End Class
End Namespace
