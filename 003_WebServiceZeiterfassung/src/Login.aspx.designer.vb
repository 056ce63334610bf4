Option Strict On
Option Explicit On


Partial Public Class Login

    '''<summary>
    '''UserName-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents UserName As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Password-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents Password As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''RememberMe-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents RememberMe As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''LoginButton-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents LoginButton As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''InvalidCredentialsMessage-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents InvalidCredentialsMessage As Global.System.Web.UI.WebControls.Label
End Class
