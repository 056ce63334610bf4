Option Strict On
Option Explicit On


Partial Public Class _Default

    '''<summary>
    '''DashboardListe-Steuerelement.
    '''</summary>
    Protected WithEvents DashboardListe As Global.System.Web.UI.WebControls.BulletedList
End Class
