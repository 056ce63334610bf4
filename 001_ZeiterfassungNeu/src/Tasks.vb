Imports System.Data.SqlClient
Imports System.Security.Principal
Imports DevExpress.Images
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports log4net
Imports System.Reflection

''' <summary>
''' Form that builds a scheduled-task "macro" which re-runs this executable on chosen weekdays to
''' record time-stamp entries. On load it fills the employee data and the reason lookup, to which it
''' adds a clock-in/out entry with ID 0, and prefills the Windows user name. On click, once
''' CheckObjects passes, an INSERT into stempel is built from the selected reason, start and end
''' times and time profile. That INSERT is stored as the task comment and also passed as
''' command-line parameters, and one weekly trigger is added per checked weekday at the start time.
''' </summary>
Public Class Tasks
    Private bs As New BindingSource
    ''' <summary>
    ''' Receives the Mitarbeiter rows of the logged-in user during Tasks_Load.
    ''' </summary>
    Private ds As New DataSet
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Tasks_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The connection is closed on both the success and the failure path; a failed query is
            ' only logged and loading continues.
            Dim sqlCon As New SqlConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
            Try
                sqlCon.Open()
                Dim sqlMitarbeiter As New SqlDataAdapter("SELECT * FROM Mitarbeiter WHERE BenutzerID = @BenutzerID;", sqlCon)
                sqlMitarbeiter.SelectCommand.Parameters.AddWithValue("@BenutzerID", angemeldeterBenutzer)
                sqlMitarbeiter.Fill(ds, "Mitarbeiter")
                sqlCon.Close()
            Catch ex As Exception
                log.Error(ex.Message, ex)
                sqlCon.Close()
            End Try

            ' The resulting table is the lookup's data source, so its Bezeichnung/ID columns drive
            ' both display and EditValue.
            Dim dt_Grunde As DataTable = SqlDt(String.Format("SELECT Bezeichnung,ID FROM grund WHERE aktiv = 1 AND bestaetigung = 0; SELECT * FROM Mitarbeiter WHERE BenutzerID = {0};", angemeldeterBenutzer), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

            ' Synthetic row with ID 0 for plain clock-in/out; btnCreateMacro_Click turns ID 0 into
            ' a NULL Grund in the INSERT.
            dt_Grunde.Rows.Add("einstempeln/ausstempeln", 0)
            lookupGruende.Properties.DataSource = dt_Grunde
            lookupGruende.Properties.DisplayMember = "Bezeichnung"
            lookupGruende.Properties.ValueMember = "ID"

            Dim col1 As New LookUpColumnInfo("Bezeichnung")
            lookupGruende.Properties.Columns.Add(col1)

            ' A stored network password from Anmeldung is prefilled when present; otherwise the
            ' password box is cleared.
            If Not (Anmeldung.netPass = Nothing) Then
                txtUsername.Text = WindowsIdentity.GetCurrent().Name
                txtPw.Text = Anmeldung.netPass
            Else
                Try
                    txtUsername.Text = WindowsIdentity.GetCurrent().Name
                    txtPw.Text = String.Empty
                Catch ex As Exception
                    log.Error(ex.Message, ex)
                    txtUsername.Text = WindowsIdentity.GetCurrent().Name
                    txtPw.Text = String.Empty
                End Try


            End If

        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub

    Private Sub btnCreateMacro_Click(sender As System.Object, e As System.EventArgs) Handles btnCreateMacro.Click
        If CheckObjects() = True Then
            ' Task collection of the local machine, addressed by UNC-style computer name.
            Dim t As New TaskScheduler.ScheduledTasks("\\" & My.Computer.Name)

            Dim _task As TaskScheduler.Task
            Try
                ' The task name is the product name plus the macro name, trimmed; an
                ' ArgumentException here is reported to the user as a duplicate name.
                _task = t.CreateTask(Trim(String.Format("{0} - {1}", Me.ProductName, txtMacroName.Text)))
            Catch ex As ArgumentException
                DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Das Macro kann nicht erstellt werden. Der Name '{0}' ist bereits vorhanden. Bitte wählen Sie einen anderen Namen für Ihr Macro aus.", txtMacroName.Text), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                t.Dispose()
                Exit Sub
            End Try

            ' The task launches this same executable, which receives the SQL through Parameters.
            _task.ApplicationName = Application.ExecutablePath

            If Not (chkLeaveActiveLastEntry.Checked = True) Then
                ' The date part comes from GETDATE() (style 112, yyyymmdd) when the SQL runs,
                ' while the time part and time profile are fixed now. The time strings are already
                ' formatted, so the format specifiers in the placeholders leave them unchanged.
                If lookupGruende.EditValue.ToString = "0" Then
                    _task.Comment = String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil,Datum_End) VALUES ({0},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {2:HH:mm:ss:sss}',NULL,1,1,{5},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {4:HH:mm:ss:sss}');", angemeldeterBenutzer, Now.ToString("yyyyMMdd"), d8von.Time.ToString("HH:mm:ss:sss"), Now.ToString("yyyyMMdd"), d8bis.Time.ToString("HH:mm:ss:sss"), GetTimeProfilIDByDate(Now, angemeldeterBenutzer))
                Else
                    _task.Comment = String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil,Datum_End) VALUES ({0},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {2:HH:mm:ss:sss}',{3},1,1,{6},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {5:HH:mm:ss:sss}');", angemeldeterBenutzer, Now.ToString("yyyyMMdd"), d8von.Time.ToString("HH:mm:ss:sss"), lookupGruende.EditValue.ToString, Now.ToString("yyyyMMdd"), d8bis.Time.ToString("HH:mm:ss:sss"), GetTimeProfilIDByDate(Now, angemeldeterBenutzer))
                End If
            Else
                ' Leaving the last entry active omits Datum_End, so the inserted row has no end
                ' time.
                If lookupGruende.EditValue.ToString = "0" Then
                    _task.Comment = String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil) VALUES ({0},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {2:HH:mm:ss:sss}',NULL,1,1,{3});", angemeldeterBenutzer, Now.ToString("yyyyMMdd"), d8von.Time.ToString("HH:mm:ss:sss"), GetTimeProfilIDByDate(Now, angemeldeterBenutzer))
                Else
                    _task.Comment = String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil) VALUES ({0},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {2:HH:mm:ss:sss}',{3},1,1,{4});", angemeldeterBenutzer, Now.ToString("yyyyMMdd"), d8von.Time.ToString("HH:mm:ss:sss"), lookupGruende.EditValue.ToString, GetTimeProfilIDByDate(Now, angemeldeterBenutzer))
                End If
            End If


            ' With chkCloseLastEntry a separate "ausstempeln#user#" SQL token precedes the INSERT,
            ' so the executable receives two -SQL: switches.
            If chkCloseLastEntry.Checked = True Then
                _task.Parameters = String.Format("-SQL:ausstempeln#{1}# -SQL:{0}", _task.Comment, angemeldeterBenutzer)
            Else
                _task.Parameters = String.Format("-SQL:{0}", _task.Comment)
            End If

            ' Appends reason, start and end as ##-delimited values. For example, reason 3 with
            ' start 07:30 and no end gives " ##3## ##yyyyMMdd 07:30:…## ##NULL##".
            If chkLeaveActiveLastEntry.Checked = True Then
                _task.Parameters += String.Format(" ##{0}## ##{1:yyyyMMdd} {2:HH:mm:ss:sss}## ##NULL##", lookupGruende.EditValue, Now, d8von.Time)
            Else
                _task.Parameters += String.Format(" ##{0}## ##{1:yyyyMMdd} {2:HH:mm:ss:sss}## ##{1:yyyyMMdd} {3:HH:mm:ss:sss}##", lookupGruende.EditValue, Now, d8von.Time, d8bis.Time)
            End If


            ' The task runs under the current Windows identity with an empty password.
            _task.SetAccountInformation(WindowsIdentity.GetCurrent().Name, String.Empty)
            _task.Creator = WindowsIdentity.GetCurrent().Name

            #Disable Warning BC42016 ' Implizite Konvertierung von "Long" nach "TaskScheduler.TaskFlags".
            Dim f As New TaskScheduler.TaskFlags
            #Enable Warning BC42016 ' Implizite Konvertierung von "Long" nach "TaskScheduler.TaskFlags".
            f = 8192
            _task.Flags = f

            ' No run-time limit is set for the task.
            _task.MaxRunTimeLimited = False

            ' Each checked weekday adds its own weekly trigger at the start time, e.g. 07:30 gives
            ' hour 7, minute 30. Descriptions other than the seven German day names add nothing.
            For Each item As CheckedListBoxItem In chklstboxWochentage.CheckedItems
                If item.Description.ToString = "Montag" Then
                    _task.Triggers.Add(New TaskScheduler.WeeklyTrigger(CShort(d8von.Time.Hour), CShort(d8von.Time.Minute), TaskScheduler.DaysOfTheWeek.Monday))
                ElseIf item.Description.ToString = "Dienstag" Then
                    _task.Triggers.Add(New TaskScheduler.WeeklyTrigger(CShort(d8von.Time.Hour), CShort(d8von.Time.Minute), TaskScheduler.DaysOfTheWeek.Tuesday))
                ElseIf item.Description.ToString = "Mittwoch" Then
                    _task.Triggers.Add(New TaskScheduler.WeeklyTrigger(CShort(d8von.Time.Hour), CShort(d8von.Time.Minute), TaskScheduler.DaysOfTheWeek.Wednesday))
                ElseIf item.Description.ToString = "Donnerstag" Then
                    _task.Triggers.Add(New TaskScheduler.WeeklyTrigger(CShort(d8von.Time.Hour), CShort(d8von.Time.Minute), TaskScheduler.DaysOfTheWeek.Thursday))
                ElseIf item.Description.ToString = "Freitag" Then
                    _task.Triggers.Add(New TaskScheduler.WeeklyTrigger(CShort(d8von.Time.Hour), CShort(d8von.Time.Minute), TaskScheduler.DaysOfTheWeek.Friday))
                ElseIf item.Description.ToString = "Samstag" Then
                    _task.Triggers.Add(New TaskScheduler.WeeklyTrigger(CShort(d8von.Time.Hour), CShort(d8von.Time.Minute), TaskScheduler.DaysOfTheWeek.Saturday))
                ElseIf item.Description.ToString = "Sonntag" Then
                    _task.Triggers.Add(New TaskScheduler.WeeklyTrigger(CShort(d8von.Time.Hour), CShort(d8von.Time.Minute), TaskScheduler.DaysOfTheWeek.Sunday))
                End If
            Next

            ' Save persists the task; Close and Dispose then release the task and the collection,
            ' just as the duplicate-name path disposes t.
            _task.Save()
            _task.Close()
            t.Dispose()

            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Das Macro wurde erfolgreich erstellt."), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Das Macro kann nicht erstellt werden. Bitte füllen Sie die Form lückenlos aus, um ein Macro erfolgreich zu erstellen."), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Maps a reason text to its ID. "Ein-/Ausgestempelt" returns 0 without a query, and an unknown
    ''' text also returns 0, so both end up as the clock-in/out case.
    ''' </summary>
    Public Shared Function holeGrundID(ByVal Grund As String) As Integer
        Select Case Grund
            Case "Ein-/Ausgestempelt"
                Return 0
            Case Else
                ' Single quotes are doubled before the text is embedded, e.g. "Arzt's" becomes
                ' 'Arzt''s'.
                Dim dt_grund As DataTable = SqlDt(String.Format("SELECT ID FROM Grund WHERE Bezeichnung = '{0}';", Replace(Grund, "'", "''")),
             AppconfigHelper.ReadConfigValue("DB_Connectionstring"),
             AppconfigHelper.ReadConfigValue("DB_Art"))
                If dt_grund.Rows.Count > 0 Then
                    Return CInt(dt_grund.Rows(0)("ID"))
                Else
                    Return 0
                End If
        End Select
    End Function

    ''' <summary>
    ''' True only when the macro name, user name, a reason of 0 or more, a start time and at least
    ''' one weekday are all given; the end time is not checked.
    ''' </summary>
    Private Function CheckObjects() As Boolean
        If txtMacroName.Text <> Nothing And txtUsername.Text <> Nothing And lookupGruende.EditValue IsNot Nothing And CInt(lookupGruende.EditValue) >= 0 And d8von.EditValue <> Nothing And chklstboxWochentage.CheckedItemsCount > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checking "leave last entry active" clears and disables the end time, matching the INSERT
    ''' without Datum_End and the ##NULL## parameter.
    ''' </summary>
    Private Sub CheckEdit2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLeaveActiveLastEntry.CheckedChanged
        If chkLeaveActiveLastEntry.Checked = True Then
            d8bis.EditValue = Nothing
            d8bis.Enabled = False
        Else
            d8bis.Enabled = True
        End If
    End Sub
End Class
