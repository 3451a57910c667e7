Partial Public Class Serverlist

    '''<summary>
    '''Label1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''GVServers-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents GVServers As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''lblPageServer-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents lblPageServer As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblServerNumber-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents lblServerNumber As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtName-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents txtName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtPort-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents txtPort As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lbSaveServer-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents lbSaveServer As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''LBCancel-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents LBCancel As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnAddServer-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents btnAddServer As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnEditServer-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents btnEditServer As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnUseServer-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents btnUseServer As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnDeleteServer-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents btnDeleteServer As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''RequiredFieldValidator1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents RequiredFieldValidator1 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RequiredFieldValidator2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents RequiredFieldValidator2 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RegularExpressionValidator1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents RegularExpressionValidator1 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''Label4-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''GVClients-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents GVClients As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''lblPageClient-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents lblPageClient As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblClientNumber-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents lblClientNumber As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label5-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label6-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtClient-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents txtClient As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtdate-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents txtdate As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lbSaveClients-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents lbSaveClients As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''lbcancel2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents lbcancel2 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnAddClient-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents btnAddClient As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnEditClient-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents btnEditClient As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''btnDeleteClient-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents btnDeleteClient As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''RequiredFieldValidator3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents RequiredFieldValidator3 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RequiredFieldValidator4-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents RequiredFieldValidator4 As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''RegularExpressionValidator2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents RegularExpressionValidator2 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''RegularExpressionValidator3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents RegularExpressionValidator3 As Global.System.Web.UI.WebControls.RegularExpressionValidator

    '''<summary>
    '''lblError-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Wird zum Ändern auf "Eigenschaft zum Verschlüsseln zurück in Feld" geändert".
    '''</remarks>
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Profile-Eigenschaft.
    '''</summary>
    '''<remarks>
    '''Automatisch generierte Eigenschaft.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance-Eigenschaft.
    '''</summary>
    '''<remarks>
    '''Automatisch generierte Eigenschaft.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
