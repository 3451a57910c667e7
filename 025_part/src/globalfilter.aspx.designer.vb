Option Strict On
Option Explicit On


Partial Public Class globalfilter

    '''<summary>
    '''Label1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cbExpert-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents cbExpert As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Label2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''CBLLists-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents CBLLists As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''CBLFilter-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents CBLFilter As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''CBLLearning-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents CBLLearning As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''cbSpam-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents cbSpam As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''cbAttachment-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents cbAttachment As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Label3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cbAggressiv-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents cbAggressiv As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Label4-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label5-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ddlSchwelle-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents ddlSchwelle As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlWhitelist-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents ddlWhitelist As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Label6-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ddlMethod-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents ddlMethod As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Label7-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label8-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtTage-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents txtTage As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label9-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtSize-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents txtSize As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label10-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label11-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Button1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Button1 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''cbAutoUpdate-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents cbAutoUpdate As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Label12-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtSpamSize-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents txtSpamSize As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Wizard1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents Wizard1 As Global.System.Web.UI.WebControls.Wizard

    '''<summary>
    '''lblError-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeinstellungen von Eigenschaft zu Feld im Designer modulverschieben.
    '''</remarks>
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Profil-Eigenschaft.
    '''</summary>
    '''<remarks>
    '''Automatisch generierte Eigenschaft.
    '''Zum Ändern Eigenschaftseinstellungen von Eigenschaft zu Feld modulverschieben.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(CType(Me.Context, Global.System.Web.HttpContext).Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance-Eigenschaft.
    '''</summary>
    '''<remarks>
    '''Automatisch generierte Eigenschaft.
    '''Zum Ändern Eigenschaftseinstellungen von Eigenschaft zu Feld modulverschieben.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(CType(Me.Context, Global.System.Web.HttpContext).ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
