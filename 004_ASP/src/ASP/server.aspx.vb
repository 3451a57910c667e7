' Defines the page class for the server-status screen. It places status,
' start/stop/restart/refresh controls and a set of value labels into the master page's
' ContentPlaceHolder1, each wrapped in anchors that send hover text to changeContent. The
' constructor loads the shared string resource and file-dependency list once per AppDomain and
' reuses them for later instances. FrameworkInitialize then sets the resource pointer, builds the
' control tree, attaches the dependencies and turns on request validation, in that order. The
' Build functions create each control, store it in the matching page field and hand it back so the
' content builder can add it in render order.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Zusammenfassende Beschreibung von server
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class server_aspx
    Inherits Global._Default
    Implements System.Web.IHttpHandler

    ''' <summary>
    ''' Set once the shared resource and dependency list below have been filled, so later page
    ''' instances skip that work.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' String resource from which the content builder cuts its large literal block;
    ''' FrameworkInitialize registers it before the tree is built.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of files whose change invalidates this page; FrameworkInitialize attaches it to
    ''' each instance.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Runs for every request's page instance, but only the first one fills the shared fields.
    ''' </summary>
    Public Sub New()
        ' Fixes the page's app-relative path so the framework can resolve relative URLs and the
        ' master page against it.
        Me.AppRelativeVirtualPath = "~/server.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' VB array bounds are inclusive, so New String(3) gives four slots, indexes 0 to 3,
            ' one per file below.
            Dim dependencies As String() = New String(3) {}
            dependencies(0) = "~/server.aspx"
            dependencies(1) = "~/MasterPage.master"
            dependencies(2) = "~/MasterPage.master.vb"
            dependencies(3) = "~/server.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is in seconds and is set on every instance, not just the first one.
        Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of Page_Load-style methods by name, so handlers
    ''' must be attached with Handles or by code.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Builds the caption label for the status row. Every Build function follows the same pattern:
    ''' create, store in the page field, set TemplateControl and skin, then set ID and explicit
    ''' properties.
    ''' </summary>
    Private Function __BuildControlLabel1() As Label
        Dim __ctrl As New Label()
        Label1 = __ctrl
        __ctrl.TemplateControl = Me
        ' The theme skin is applied before any property is set here, so the explicit values below
        ' override the skin's values.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label1"
        ' The raw Style attribute carries absolute position and z-index; the embedded line break
        ' is only whitespace inside the CSS.
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 100; left: 56px; position: absolute;" & vbCrLf & "            top: 40px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Dim __parser As IParserAccessor = __ctrl
        ' A Label given a literal child takes its text as the Label's Text, so this label shows
        ' "Status:".
        __parser.AddParsedSubObject(New LiteralControl("Status:"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' The status value label has no text here; it sits to the right of the caption at the same top
    ''' offset of 40px.
    ''' </summary>
    Private Function __BuildControllblStatus() As Label
        Dim __ctrl As New Label()
        lblStatus = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblStatus"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 101; left: 192px; position: absolute;" & vbCrLf & "            top: 40px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Return __ctrl
    End Function

    ''' <summary>
    ''' Start button; it shares a 24px-high, 85px-wide size with the stop and restart buttons.
    ''' </summary>
    Private Function __BuildControlServer_cmdStart() As Button
        Dim __ctrl As New Button()
        Server_cmdStart = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Server_cmdStart"
        __ctrl.CssClass = "button"
        __ctrl.Height = New Unit(24.0R, UnitType.Pixel)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 102; left: 352px; position: absolute; top: 32px")
        ' German caption meaning "Start".
        __ctrl.Text = "Starten"
        __ctrl.Width = New Unit(85.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Placed at left 353px, one pixel from the start button's 352px and at the same top, so the
    ''' two overlap when both are visible.
    ''' </summary>
    Private Function __BuildControlServer_cmdStop() As Button
        Dim __ctrl As New Button()
        Server_cmdStop = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Server_cmdStop"
        __ctrl.CssClass = "button"
        __ctrl.Height = New Unit(24.0R, UnitType.Pixel)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 103; left: 353px; position: absolute; top: 32px")
        ' German caption meaning "Stop".
        __ctrl.Text = "Anhalten"
        __ctrl.Width = New Unit(85.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Restart button, placed just right of the start/stop position at left 440px.
    ''' </summary>
    Private Function __BuildControlServer_cmdRestart() As Button
        Dim __ctrl As New Button()
        Server_cmdRestart = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Server_cmdRestart"
        __ctrl.CssClass = "button"
        __ctrl.Height = New Unit(24.0R, UnitType.Pixel)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 104; left: 440px; position: absolute;" & vbCrLf & "            top: 32px")
        __ctrl.Text = "Neustarten"
        __ctrl.Width = New Unit(85.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Refresh button; it has no explicit size, so its width follows its caption and any skin.
    ''' </summary>
    Private Function __BuildControlServer_cmdRefresh() As Button
        Dim __ctrl As New Button()
        Server_cmdRefresh = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Server_cmdRefresh"
        __ctrl.CssClass = "button"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 105; left: 413px; position: absolute; top: 360px")
        __ctrl.Text = "Aktualisieren"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Error label, shown in dark red at the bottom at top 408px; it starts empty and is not
    ''' wrapped in a hover anchor.
    ''' </summary>
    Private Function __BuildControllblerror() As Label
        Dim __ctrl As New Label()
        lblerror = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblerror"
        __ctrl.ForeColor = System.Drawing.Color.DarkRed
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 120;" & vbCrLf & "            left: 8px; position: absolute; top: 408px")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the start-time row. The five caption labels step down by 32px, from top 120px to
    ''' 248px, each paired with a value label at left 160px.
    ''' </summary>
    Private Function __BuildControlLabel2() As Label
        Dim __ctrl As New Label()
        Label2 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label2"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 107; left: 56px; position: absolute;" & vbCrLf & "            top: 120px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Startzeit:"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the memory row.
    ''' </summary>
    Private Function __BuildControlLabel3() As Label
        Dim __ctrl As New Label()
        Label3 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label3"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 108; left: 56px; position: absolute;" & vbCrLf & "            top: 152px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Speicher:"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the virtual-memory row.
    ''' </summary>
    Private Function __BuildControlLabel4() As Label
        Dim __ctrl As New Label()
        Label4 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label4"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 109; left: 56px; position: absolute;" & vbCrLf & "            top: 184px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Virt. Speicher:"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the processor-time row.
    ''' </summary>
    Private Function __BuildControlLabel5() As Label
        Dim __ctrl As New Label()
        Label5 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label5"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 110; left: 56px; position: absolute;" & vbCrLf & "            top: 216px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Prozessorzeit:"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the threads row.
    ''' </summary>
    Private Function __BuildControlLabel6() As Label
        Dim __ctrl As New Label()
        Label6 = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label6"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 111; left: 56px; position: absolute;" & vbCrLf & "            top: 248px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("Threads:"))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value label for start time, at the same top as its caption (120px) but indented to left
    ''' 160px; it starts empty.
    ''' </summary>
    Private Function __BuildControllblStartzeit() As Label
        Dim __ctrl As New Label()
        lblStartzeit = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblStartzeit"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 112; left: 160px; position: absolute;" & vbCrLf & "            top: 120px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value label for memory, paired with the caption at top 152px.
    ''' </summary>
    Private Function __BuildControllblSpeicher() As Label
        Dim __ctrl As New Label()
        lblSpeicher = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblSpeicher"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 113; left: 160px; position: absolute;" & vbCrLf & "            top: 152px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value label for virtual memory, paired with the caption at top 184px.
    ''' </summary>
    Private Function __BuildControllblVirt() As Label
        Dim __ctrl As New Label()
        lblVirt = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblVirt"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 114; left: 160px; position: absolute;" & vbCrLf & "            top: 184px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value label for processor time, paired with the caption at top 216px.
    ''' </summary>
    Private Function __BuildControllblProzzeit() As Label
        Dim __ctrl As New Label()
        lblProzzeit = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblProzzeit"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 115; left: 160px; position: absolute;" & vbCrLf & "            top: 216px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value label for thread count, paired with the caption at top 248px.
    ''' </summary>
    Private Function __BuildControllblThreads() As Label
        Dim __ctrl As New Label()
        lblThreads = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblThreads"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 116; left: 160px; position: absolute;" & vbCrLf & "            top: 248px")
        __ctrl.Font.Names = New String() {"Tahoma"}
        __ctrl.Font.Size = FontUnit.Small
        Return __ctrl
    End Function

    ''' <summary>
    ''' 24x24 pixel status image at the same top as the buttons; no ImageUrl is set here.
    ''' </summary>
    Private Function __BuildControlimgStatus() As Image
        Dim __ctrl As New Image()
        imgStatus = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgStatus"
        __ctrl.Height = New Unit(24.0R, UnitType.Pixel)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "z-index: 117; left: 160px;" & vbCrLf & "            position: absolute; top: 32px")
        __ctrl.Width = New Unit(24.0R, UnitType.Pixel)
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the content template for ContentPlaceHolder1. The order of AddParsedSubObject calls is
    ''' the render order, so each literal must close the anchor opened before a control and open the
    ''' next one.
    ''' </summary>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        Dim ctlLabel1, ctlLabel4, ctlLabel5, ctlLabel6, ctlStartzeit, ctlSpeicher, ctlVirt, ctlProzzeit, ctlThreads As Label
        Dim ctlImgStatus As Image
        Dim ctlStatus As Label
        Dim ctlStart, ctlStop, ctlRestart, ctlRefresh As Button
        Dim ctlError, ctlLabel2, ctlLabel3 As Label
        Dim __parser As IParserAccessor = __ctrl
        ' Adds the leading markup as a slice of the shared string resource. This only works
        ' because FrameworkInitialize set the resource pointer before building the tree.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5778, 676, True))
        ctlLabel1 = Me.__BuildControlLabel1()
        __parser.AddParsedSubObject(ctlLabel1)
        ' Each anchor calls changeContent with German hover text on mouseover and an empty string
        ' on mouseout; this one describes whether the service is running.
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "         <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Hier sehen Sie ob der Dienst läuft')"">"))
        ctlStatus = Me.__BuildControllblStatus()
        __parser.AddParsedSubObject(ctlStatus)
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "         <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Klicken Sie hier um den Dienst zu starten')"">"))
        ctlStart = Me.__BuildControlServer_cmdStart()
        __parser.AddParsedSubObject(ctlStart)
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "         <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Klicken Sie hier um den Dienst zu stoppen')"">"))
        ctlStop = Me.__BuildControlServer_cmdStop()
        __parser.AddParsedSubObject(ctlStop)
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "         <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Klicken Sie hier um den Dienst neu zu starten')"">"))
        ctlRestart = Me.__BuildControlServer_cmdRestart()
        __parser.AddParsedSubObject(ctlRestart)
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "         <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Klicken Sie hier um die Anzeige zu aktualisieren')"">"))
        ctlRefresh = Me.__BuildControlServer_cmdRefresh()
        __parser.AddParsedSubObject(ctlRefresh)
        ' The error label that follows gets no anchor, so it has no hover text.
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "        "))
        ctlError = Me.__BuildControllblerror()
        __parser.AddParsedSubObject(ctlError)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Zeigt wann der Dienst gestartet wurde')"">"))
        ctlLabel2 = Me.__BuildControlLabel2()
        __parser.AddParsedSubObject(ctlLabel2)
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "        <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Zeigt wieviel Speicher der Dienst derzeit verbraucht')"">"))
        ctlLabel3 = Me.__BuildControlLabel3()
        __parser.AddParsedSubObject(ctlLabel3)
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "        <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Zeigt wieviel virtueller Speicher der Dienst benötigt')"">"))
        ctlLabel4 = Me.__BuildControlLabel4()
        __parser.AddParsedSubObject(ctlLabel4)
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "        <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Zeigt die Prozessorlaufzeit')"">"))
        ctlLabel5 = Me.__BuildControlLabel5()
        __parser.AddParsedSubObject(ctlLabel5)
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "        <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Zeigt die Threads')"">"))
        ctlLabel6 = Me.__BuildControlLabel6()
        __parser.AddParsedSubObject(ctlLabel6)
        ' The five value labels are added without anchors and are separated only by whitespace
        ' literals.
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "        "))
        ctlStartzeit = Me.__BuildControllblStartzeit()
        __parser.AddParsedSubObject(ctlStartzeit)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlSpeicher = Me.__BuildControllblSpeicher()
        __parser.AddParsedSubObject(ctlSpeicher)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlVirt = Me.__BuildControllblVirt()
        __parser.AddParsedSubObject(ctlVirt)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlProzzeit = Me.__BuildControllblProzzeit()
        __parser.AddParsedSubObject(ctlProzzeit)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ctlThreads = Me.__BuildControllblThreads()
        __parser.AddParsedSubObject(ctlThreads)
        ' Draws a 500-wide horizontal rule at top 72px, between the button row and the value rows,
        ' then opens the anchor for the status image.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <hr size=""1"" style=""z-index: 119; left: 40px; position: absolute; top: 72px; height: 1px""" & vbCrLf & "            width=""500"" />" & vbCrLf & "        <a onmouseout=""changeContent('')"" onmouseover=""changeContent('Status')"">"))
        ctlImgStatus = Me.__BuildControlimgStatus()
        __parser.AddParsedSubObject(ctlImgStatus)
        ' Closes the last anchor and the div, fieldset and div elements opened earlier in this
        ' content.
        __parser.AddParsedSubObject(New LiteralControl("</a>" & vbCrLf & "    </div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Sets page-level settings and registers the content template, which the framework calls with
    ''' the master page's placeholder once the master is instantiated.
    ''' </summary>
    Private Sub __BuildControlTree(ByVal __ctrl As server_aspx)
        ' Must be set during control-tree building, before PreInit ends, or the framework rejects
        ' the master page change.
        __ctrl.MasterPageFile = "~/MasterPage.master"
        __ctrl.Title = "MCS Server"
        ' "auto" picks culture and UI culture from the browser's Accept-Language header;
        ' InitializeCulture then applies them.
        __ctrl.Culture = "auto"
        __ctrl.UICulture = "auto"
        Me.InitializeCulture()
        ' The name must match the ContentPlaceHolder ID in the master page, or the content is not
        ' placed.
        Me.AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    ''' <summary>
    ''' Order matters: base setup first, then the resource pointer, then the tree that reads from
    ''' it, then the dependencies.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so suspicious form, query or cookie values raise an error
        ' when they are read.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns the same fixed constant on every call.
    ''' </summary>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1061058462
    End Function

    ''' <summary>
    ''' Delegates to the base Page processing, which runs the full page life cycle for the request.
    ''' </summary>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
