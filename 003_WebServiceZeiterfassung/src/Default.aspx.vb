Partial Public Class _Default
    Inherits System.Web.UI.Page

    'Gewähltes Dashboard merken und in WebForm1 anzeigen
    Protected Sub DashboardListe_Click(sender As Object, e As System.Web.UI.WebControls.BulletedListEventArgs) Handles DashboardListe.Click
        ' e.Index is the clicked item's position; its Value, not its display text, is what gets
        ' stored for WebForm1.
        Maincontainer.activedashboard = DashboardListe.Items(e.Index).Value
        ' Redirect without a second argument ends the current response, so no code after this line
        ' runs in this request.
        Response.Redirect("~/WebForm1.aspx")
    End Sub
End Class
