Partial Public Class Einstellungen_MailArchiving

    '''<summary>
    '''Label1 Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label2 Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnArchive Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents btnArchive As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''cbKeepMails Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cbKeepMails As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Label3 Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFolder Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents txtFolder As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cbActivate Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cbActivate As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''ddlTime Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents ddlTime As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cbDelete Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cbDelete As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Label6 Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cbStatistik Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents cbStatistik As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''btnSave Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblError Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblInfo Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents lblInfo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MainMenu Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Feldeigenschaftendeklaration in Designerdatei aus Feld in Codedatei verschieben.
    '''</remarks>
    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu

    '''<summary>
    '''Profile Eigenschaft.
    '''</summary>
    '''<remarks>
    '''Automatisch generierte Eigenschaft.
    '''Zum Ändern Eigenschaftendeklaration in Designerdatei aus Eigenschaft in Codedatei verschieben.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance Eigenschaft.
    '''</summary>
    '''<remarks>
    '''Automatisch generierte Eigenschaft.
    '''Zum Ändern Eigenschaftendeklaration in Designerdatei aus Eigenschaft in Codedatei verschieben.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
