Option Strict On
Option Explicit On


Partial Public Class Maincontainer

    '''<summary>
    '''head-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents head As Global.System.Web.UI.WebControls.ContentPlaceHolder

    '''<summary>
    '''form1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''LoginContent-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents LoginContent As Global.System.Web.UI.WebControls.ContentPlaceHolder

    '''<summary>
    '''LoginStatus1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents LoginStatus1 As Global.System.Web.UI.WebControls.LoginStatus

    '''<summary>
    '''ContentPlaceHolder1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Modifizieren verschieben Sie die Felddeklaration aus der Designerdatei in eine Codedatei.
    '''</remarks>
    Protected WithEvents ContentPlaceHolder1 As Global.System.Web.UI.WebControls.ContentPlaceHolder
End Class
