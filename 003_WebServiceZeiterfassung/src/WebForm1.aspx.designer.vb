Option Strict On
Option Explicit On


Partial Public Class WebForm1

    '''<summary>
    '''LoginStatus1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern an das Codebehind-Deklarationsfeld verschieben.
    '''</remarks>
    Protected WithEvents LoginStatus1 As Global.System.Web.UI.WebControls.LoginStatus

    '''<summary>
    '''AuthenticatedMessagePanel-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern an das Codebehind-Deklarationsfeld verschieben.
    '''</remarks>
    Protected WithEvents AuthenticatedMessagePanel As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''ASPxDateEdit1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern an das Codebehind-Deklarationsfeld verschieben.
    '''</remarks>
    Protected WithEvents ASPxDateEdit1 As Global.DevExpress.Web.ASPxDateEdit

    '''<summary>
    '''ASPxDateEdit3-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern an das Codebehind-Deklarationsfeld verschieben.
    '''</remarks>
    Protected WithEvents ASPxDateEdit3 As Global.DevExpress.Web.ASPxDateEdit

    '''<summary>
    '''ASPxDashboardViewer1-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern an das Codebehind-Deklarationsfeld verschieben.
    '''</remarks>
    Protected WithEvents ASPxDashboardViewer1 As Global.DevExpress.DashboardWeb.ASPxDashboardViewer

    '''<summary>
    '''AnonymousMessagePanel-Steuerelement.
    '''</summary>
    '''<remarks>
    '''Automatisch generiertes Feld.
    '''Zum Ändern an das Codebehind-Deklarationsfeld verschieben.
    '''</remarks>
    Protected WithEvents AnonymousMessagePanel As Global.System.Web.UI.WebControls.Panel
End Class
