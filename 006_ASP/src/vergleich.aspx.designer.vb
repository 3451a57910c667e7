Option Strict On
Option Explicit On

'''<summary>
'''SpamFilter_vergleich Klasse.
'''</summary>
'''<remarks>
'''Automatisch generiertes Klassenelement.
'''</remarks>
Partial Public Class SpamFilter_vergleich

    '''<summary>
    '''Steuerelement GVVergleich.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um es zu ändern, verschieben Sie die Deklaration des Felds aus der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents GVVergleich As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Steuerelement btnDeleteWhite.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um es zu ändern, verschieben Sie die Deklaration des Felds aus der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents btnDeleteWhite As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Steuerelement btnDeleteBlack.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um es zu ändern, verschieben Sie die Deklaration des Felds aus der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents btnDeleteBlack As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Steuerelement MainMenu.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Um es zu ändern, verschieben Sie die Deklaration des Felds aus der Designerdatei in die Code-Behind-Datei.
    '''</remarks>
    Protected WithEvents MainMenu As Global.System.Web.UI.WebControls.Menu
End Class
