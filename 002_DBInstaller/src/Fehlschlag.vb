''' <summary>
''' A failure-notice form: on load Label1 turns red, and warten starts Timer1 so that at the tick
''' the form is shown on top and the DB_Installer form is disabled. Exceptions from either step are
''' appended to the log through cl_datei.
''' </summary>
Public Class Fehlschlag
    Dim cl_datei As New cl_Datei()

    Private Sub Fehlschlag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.ForeColor = Color.Red
    End Sub

    Public Sub warten(ByVal fertig As Boolean)
        Try
            Timer1.Start()

            ' 5,000,000 ms is about 83 minutes, so the tick comes roughly that long after warten
            ' is called.
            Timer1.Interval = 5000000

        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Stopped first so the notice is raised once rather than again at every interval.
            Timer1.Stop()
            Me.Show()
            Me.TopMost = True
            DB_Installer.Enabled = False
        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
End Class
