Option Strict On
Option Explicit On

Partial Public Class SMTPIN_Filter

    '''<summary>
    '''Steuerelement GVPlugin.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents GVPlugin As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Steuerelement Label1.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Steuerelement Label2.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Steuerelement ddlSPAM.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents ddlSPAM As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Steuerelement ddlNoSPAM.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents ddlNoSPAM As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Steuerelement Label3.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Steuerelement Label4.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Steuerelement ddlSchwelle.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents ddlSchwelle As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Steuerelement ddlFilterMethod.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents ddlFilterMethod As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Steuerelement CBLConfig.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents CBLConfig As Global.System.Web.UI.WebControls.CheckBoxList

    '''<summary>
    '''Steuerelement btnSave.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Steuerelement lblError.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Steuerelement Infomessage.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents Infomessage As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Steuerelement MainMenu.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu

    '''<summary>
    '''Steuerelement LinkButton1.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Steuerelement LinkButton2.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Steuerelement LinkButton3.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Steuerelement LinkButton4.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents LinkButton4 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Steuerelement LinkButton5.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents LinkButton5 As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Steuerelement LinkButton6.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern Eigenschaft in Feld verschieben.
    '''</remarks>
    Protected WithEvents LinkButton6 As Global.System.Web.UI.WebControls.LinkButton
End Class
