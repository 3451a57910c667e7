Option Strict On
Option Explicit On

Partial Public Class Parser
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents CBLFilter1 As Global.System.Web.UI.WebControls.CheckBoxList

    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents txtpop3Timeout As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents txtSMTPTimeout As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents txtConnTimeout As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents btnsave As Global.System.Web.UI.WebControls.Button

    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label

    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile,Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance,Global.ASP.global_asax)
        End Get
    End Property
End Class
