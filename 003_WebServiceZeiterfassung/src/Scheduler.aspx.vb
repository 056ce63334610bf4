Imports DevExpress.Web.ASPxScheduler
Imports DevExpress.XtraScheduler
Imports DevExpress.Web
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class Scheduler
    Inherits System.Web.UI.Page

    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Set on every request, so the view opens at the current server time.
        ASPxScheduler1.Start = Now
        ' Termine des angemeldeten Mitarbeiters
        Dim benutzerid As String = Login.BenutzeridVon(User.Identity.Name)
        CarsSchedulingDataSource.SelectParameters("BenutzerID").DefaultValue = benutzerid
        CarsSchedulingDataSource.InsertParameters("BenutzerID").DefaultValue = benutzerid
    End Sub

    Protected Sub ASPxScheduler1_AppointmentRowInserted(ByVal sender As Object, ByVal e As DevExpress.Web.ASPxScheduler.ASPxSchedulerDataInsertedEventArgs)
        Dim con As SqlConnection = New SqlConnection(CarsSchedulingDataSource.ConnectionString)
        Dim scalarID As Object = Nothing
        con.Open()
        Try
            ' IDENT_CURRENT returns the last identity value generated for table Stempel, which
            ' becomes the scheduler key of the new appointment.
            Using cmdCurrentIdent As SqlCommand = New SqlCommand("SELECT IDENT_CURRENT('Stempel')", con)
                scalarID = Convert.ToInt32(cmdCurrentIdent.ExecuteScalar())
            End Using
            e.KeyFieldValue = scalarID
        Finally
            ' Runs even when the query or the Int32 conversion throws, so the connection is always
            ' closed.
            con.Close()
        End Try
    End Sub
End Class
