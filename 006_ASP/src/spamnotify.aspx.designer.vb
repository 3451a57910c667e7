Option Strict On
Option Explicit On

Partial Public Class spamnotify

    '''<summary>
    '''Label1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cbActivateSpam-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents cbActivateSpam As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''Label2-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cbBlacklist-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents cbBlacklist As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtBlack-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents txtBlack As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cbKeywords-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents cbKeywords As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtKeyword-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents txtKeyword As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cbLearningFilter-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents cbLearningFilter As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtLearning-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents txtLearning As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cbPlugin-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents cbPlugin As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtPlugin-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents txtPlugin As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cbAll-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents cbAll As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''txtAll-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents txtAll As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btnSave-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents btnSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''lblError-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern FeldDeklaration aus der Designer-Datei in eine Code-Datei verschieben.
    '''</remarks>
    Protected WithEvents lblError As Global.System.Web.UI.WebControls.Label
End Class
