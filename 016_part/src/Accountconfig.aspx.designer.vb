Partial Public Class Einzelkonto

    '''<summary>
    '''lblKto-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblKto As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtKto-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents txtKto As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblServer-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblServer As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblPort-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblPort As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ddlServertype-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents ddlServertype As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''txtPort-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents txtPort As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblStatus-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblStatus As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblKtoart-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblKtoart As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''RBLKontenart-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents RBLKontenart As Global.System.Web.UI.WebControls.RadioButtonList

    '''<summary>
    '''lblUser-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblUser As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtUser-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents txtUser As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblPass-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblPass As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPassword-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents txtPassword As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lblZiel-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblZiel As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtAddress-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents txtAddress As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnConnTest-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents btnConnTest As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''CBMailsbehalten-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents CBMailsbehalten As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''CBAnonym-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents CBAnonym As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Label1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtPath-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents txtPath As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnSave-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblError-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Infomessage-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents Infomessage As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MainMenu-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um Änderungen vorzunehmen, verschieben Sie die Felddeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu

    '''<summary>
    '''Profile-Eigenschaft.
    '''</summary>
    '''<remarks>
    '''Automatisch generierte Eigenschaft.
    '''Um Änderungen vorzunehmen, verschieben Sie die Eigenschaftendeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance-Eigenschaft.
    '''</summary>
    '''<remarks>
    '''Automatisch generierte Eigenschaft.
    '''Um Änderungen vorzunehmen, verschieben Sie die Eigenschaftendeklaration aus der Designerdatei in eine Code-Nachlagedatei.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
