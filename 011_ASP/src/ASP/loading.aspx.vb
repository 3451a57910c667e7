' Serves a wait page: one large blue label placed between two blocks of markup taken from the
' page's string resource. The constructor loads the shared resource and file-dependency data once
' for the type. FrameworkInitialize then points the page at that resource before building the
' control tree, because both literal blocks are cut out of it.
Imports System.Drawing
Imports System.Web.Profile
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class admintools_loading_aspx
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Protected WithEvents lblwarten As Label

    ''' <summary>
    ''' Set after the first instance fills the two shared fields below, so later instances skip the
    ''' resource read and reuse the stored values.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/AdminTools/loading.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies As String() = New String(0) {}
            dependencies(0) = "~/AdminTools/loading.aspx"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds, so 30000000 allows roughly 347 days. It is applied
        ' on every construction, outside the once-only block.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile As DefaultProfile
        Get
            Return CType(Me.Context.Profile, DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False means handlers such as Page_Load are not bound by name, so page events must
    ''' be wired explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance As global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, global_asax)
        End Get
    End Property

    Private Function __BuildControllblwarten() As Label
        Dim label As New Label()
        lblwarten = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "lblwarten"
        label.Font.Overline = False
        label.Font.Size = FontUnit.Large
        label.Font.Strikeout = False
        label.ForeColor = Color.RoyalBlue
        label.Text = "Bitte warten..."
        Return label
    End Function

    Private Sub __BuildControlTree(ByVal ctrl As admintools_loading_aspx)
        Me.InitializeCulture()
        Dim waitLabel As Label
        Dim parser As IParserAccessor = ctrl
        ' Offset 7512 plus length 377 ends at 7889, where the second block starts. The label
        ' therefore sits between two adjacent slices of the same resource.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7512, 377, True))
        waitLabel = __BuildControllblwarten()
        parser.AddParsedSubObject(waitLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7889, 348, False))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' This must run before the tree is built, because CreateResourceBasedLiteralControl reads
        ' its text from this resource pointer.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return -1317667522
    End Function

    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
