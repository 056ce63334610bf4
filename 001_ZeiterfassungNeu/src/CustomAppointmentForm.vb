Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraScheduler.UI
Imports log4net

''' <summary>
''' Dialog for one scheduler appointment that stands for a row in the stempel table. The row is
''' located by the appointment ID captured in the constructor. Editor values are snapshotted on
''' load, so that saving can write a readable change history into the notiz column. The dialog also
''' registers each active Grund reason as a scheduler status and can show a leave-request document
''' for the row.
''' </summary>
Public Class CustomAppointmentForm
    Inherits AppointmentForm

    ''' <summary>
    ''' Read by SaveFormData: when True, both start and end (Datum_End) are written back; when
    ''' False, Datum_End is left untouched. Nothing in this class sets it, so the caller decides
    ''' before saving.
    ''' </summary>
    Public TerminIstGeschlossen As Boolean
    ''' <summary>
    ''' Baselines taken from the four date/time editors when the form is built or loaded;
    ''' holeAenderungen compares them with the current editor values to list what the user changed.
    ''' </summary>
    Private startdate As New Date
    Private enddate As New Date
    Private starttime As New Date
    Private endtime As New Date
    ''' <summary>
    ''' Guard that lets UpdateIntervalControlsCore initialise the editors only once per form
    ''' instance.
    ''' </summary>
    Private started As Boolean = False
    ''' <summary>
    ''' Fields of the stempel.dokument column split on ';'; SimpleButton1_Click reads indices 0 to
    ''' 6, so it needs at least seven fields.
    ''' </summary>
    Private docinfo As String() = Nothing
    ''' <summary>
    ''' stempel row ID used in every query of this form; the parameterless constructor leaves it at
    ''' 0.
    ''' </summary>
    Private ReadOnly id As Integer = 0
    Private benutzer As Integer = 0
    ''' <summary>
    ''' The appointment's Location at construction, used as the "old" status text in the change log.
    ''' </summary>
    Private ReadOnly status As String = Nothing
    ''' <summary>
    ''' Kept so that adding a note can re-run UpdateApt for the same appointment.
    ''' </summary>
    Private ReadOnly apoint As Appointment
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' After the base form is set up, snapshots the editors as change-log baselines and takes ID
    ''' and Location from the appointment. Only appointments with an ID get the database lookup in
    ''' UpdateApt.
    ''' </summary>
    Public Sub New(control As DevExpress.XtraScheduler.SchedulerControl, apt As DevExpress.XtraScheduler.Appointment)
        MyBase.New(control, apt)
        InitializeComponent()

        LabelControl1.Visible = False
        startdate = edtStartDate.DateTime
        enddate = edtEndDate.DateTime
        starttime = edtStartTime.Time
        endtime = edtEndTime.Time
        id = apt.Id
        status = apt.Location
        apoint = apt
        If apt.Id <> Nothing Then
            UpdateApt(apt)
        End If
        apt = apt
    End Sub

    ''' <summary>
    ''' Lets the base fill the editors, then re-takes the baselines so that changes are measured
    ''' from the loaded values. It then reads the row's user, document, edited flag and status,
    ''' rebuilds the status list and sets which buttons are visible.
    ''' </summary>
    Public Overrides Sub LoadFormData(appointment As Appointment)
        MyBase.LoadFormData(appointment)
        LabelControl1.Visible = False
        startdate = edtStartDate.DateTime
        enddate = edtEndDate.DateTime
        starttime = edtStartTime.Time
        endtime = edtEndTime.Time

        ' Returns at most one row; the LEFT JOIN plus ISNULL makes rows without a reason report
        ' the fixed clock-in/out status text instead of NULL.
        Dim odt As DataTable = sql.SqlDt(
             $"SELECT TOP 1 s.geaendert,ISNULL(g.Bezeichnung,'Ein/ -Ausgestempelt') as 'Status', s.dokument,s.zeitprofil,s.benutzerID FROM stempel s LEFT OUTER JOIN grund g ON g.ID = s.Grund WHERE s.ID = {id};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        If odt.Rows.Count > 0 AndAlso Not IsDBNull(odt.Rows(0)("BenutzerID")) Then
            benutzer = odt.Rows(0)("BenutzerID")
        End If

        ' First pass at the document button; the status check further down narrows it to "Urlaub"
        ' rows.
        If odt.Rows.Count > 0 AndAlso Not IsDBNull(odt.Rows(0)("dokument")) Then
            SimpleButton1.Visible = True
            docinfo = Split(odt.Rows(0)("dokument"), ";")
        Else
            SimpleButton1.Visible = False
        End If

        ' geaendert = 1 marks a row that was edited by hand before, shown through LabelControl1.
        If odt.Rows.Count > 0 AndAlso Not IsDBNull(odt.Rows(0)("geaendert")) Then
            If odt.Rows(0)("geaendert") = 1 Then
                LabelControl1.Visible = True
            End If
        End If

        ' Fixed status for plain clock in/out rows, which have no Grund entry; it is added to the
        ' shared storage only once.
        Dim appStatus As New DevExpress.XtraScheduler.AppointmentStatus()
        appStatus.DisplayName = "Ein/ -Ausgestempelt"
        appStatus.MenuCaption = "Ein/ -Ausgestempelt"
        appStatus.Color = Drawing.Color.FromArgb(141, 179, 226)
        AddStatusIfMissing(appStatus)

        Dim dt As DataTable = sql.SqlDt(
            "SELECT Bezeichnung,Farbe FROM Grund WHERE Aktiv = 1;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        ' The combo is rebuilt on every load: the fixed entry first, then each active reason in
        ' query order. Each reason is also registered as a status so the scheduler can colour it.
        ComboBoxEdit1.Properties.Items.Clear()
        ComboBoxEdit1.Properties.Items.Add("Ein/ -Ausgestempelt")

        For index = 0 To dt.Rows.Count - 1
            Dim AppointmentStatus As New DevExpress.XtraScheduler.AppointmentStatus()
            AppointmentStatus.DisplayName = dt.Rows(index)("Bezeichnung")
            AppointmentStatus.MenuCaption = dt.Rows(index)("Bezeichnung")
            ' Farbe holds an integer ARGB value, passed to Color.FromArgb(Int32).
            AppointmentStatus.Color = Drawing.Color.FromArgb(dt.Rows(index)("Farbe"))
            ComboBoxEdit1.Properties.Items.Add(dt.Rows(index)("Bezeichnung"))
            AddStatusIfMissing(AppointmentStatus)
        Next

        ' If the row lookup returned no rows, Rows(0) throws; the error is logged and the combo
        ' stays unselected.
        Try
            ComboBoxEdit1.SelectedItem = odt.Rows(0)("Status")
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

        ' Final visibility of the document button: shown only for status "Urlaub" and only when a
        ' document string was parsed.
        If Not odt Is Nothing AndAlso odt.Rows.Count > 0 AndAlso Not String.IsNullOrEmpty(odt.Rows(0)("status")) Then
            If odt.Rows(0)("Status").ToString() = "Urlaub" Then
                SimpleButton1.Visible = docinfo IsNot Nothing
            Else
                SimpleButton1.Visible = False
            End If
        End If

        ' The close-record button is offered only while the row has no Datum_End.
        If CheckEnddateEmpty(id) Then
            SimpleButton2.Visible = True
        Else
            SimpleButton2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the editor values straight to stempel, then returns the base save result. Dates go
    ''' out as yyyyMMdd followed by the time text parsed to HH:mm:ss; for example, 8:15 in the time
    ''' editor becomes 08:15:00. notiz is replaced with the description plus any change log, with
    ''' single quotes doubled.
    ''' </summary>
    Public Overrides Function SaveFormData(appointment As Appointment) As Boolean
        ' Users with recht > 0 may only write when the EintraegeAendern setting is true; otherwise
        ' they get a message, yet the base save below still runs.
        If Zeiterfassung.recht > 0 Then
            If CBool(AppconfigHelper.ReadConfigValue("EintraegeAendern")) Then
                If TerminIstGeschlossen = True Then
                    sql.SqlSET($"UPDATE stempel SET Datum ='{edtStartDate.DateTime:yyyyMMdd} {CType(edtStartTime.Text, Date).ToString("HH:mm:ss")}', Datum_End ='{edtEndDate.DateTime:yyyyMMdd} {CType(edtEndTime.Text, Date).ToString("HH:mm:ss")}',geaendert=1,notiz='{Replace(holeAenderungsinformationen(), "'", "''")}',grund={ZeiterfassungBase.GetReasonID(ComboBoxEdit1.SelectedItem)} WHERE ID = {id};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                ElseIf TerminIstGeschlossen = False Then
                    sql.SqlSET($"UPDATE stempel SET Datum ='{edtStartDate.DateTime:yyyyMMdd} {CType(edtStartTime.Text, Date).ToString("HH:mm:ss")}', geaendert=1, notiz='{Replace(holeAenderungsinformationen(), "'", "''")}',grund={ZeiterfassungBase.GetReasonID(ComboBoxEdit1.SelectedItem)} WHERE ID = {id};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                End If
            Else
                XtraMessageBox.Show("Die Funktion wurde von der Administration deaktiviert.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If

            Return MyBase.SaveFormData(appointment)

        Else
            ' With recht of 0 or less, the update is written without checking the setting.
            If TerminIstGeschlossen = True Then
                sql.SqlSET($"UPDATE stempel SET Datum ='{edtStartDate.DateTime:yyyyMMdd} {CType(edtStartTime.Text, Date).ToString("HH:mm:ss")}', Datum_End ='{edtEndDate.DateTime:yyyyMMdd} {CType(edtEndTime.Text, Date).ToString("HH:mm:ss")}',geaendert=1,notiz='{Replace(holeAenderungsinformationen(), "'", "''")}',grund={ZeiterfassungBase.GetReasonID(ComboBoxEdit1.SelectedItem)} WHERE ID = {id};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            ElseIf TerminIstGeschlossen = False Then
                sql.SqlSET($"UPDATE stempel SET Datum ='{edtStartDate.DateTime:yyyyMMdd} {CType(edtStartTime.Text, Date).ToString("HH:mm:ss")}', geaendert=1, notiz='{Replace(holeAenderungsinformationen(), "'", "''")}',grund={ZeiterfassungBase.GetReasonID(ComboBoxEdit1.SelectedItem)} WHERE ID = {id};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            End If

            Return MyBase.SaveFormData(appointment)
        End If

    End Function

    ''' <summary>
    ''' When something changed, appends a block to the current description: timestamp, PC user, the
    ''' change lines and a separator line. Because the result is written back as notiz, these blocks
    ''' pile up across saves. With no changes, the description is returned as is.
    ''' </summary>
    Private Function holeAenderungsinformationen() As String
        Dim aenderungen As String = holeAenderungen()
        Dim ret As String = Nothing
        If aenderungen <> Nothing Then
            ret = $"{tbDescription.Text}Änderung am {Now.ToShortDateString()}, um {Now:HH:mm:ss}{ControlChars.NewLine}Änderung durch {My.Settings.PCUser}.{ControlChars.NewLine}{ControlChars.NewLine}Änderungen: {ControlChars.NewLine}{aenderungen}{ControlChars.NewLine}========================================={ControlChars.NewLine}"
        Else
            ret = tbDescription.Text
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Appends one line per field whose editor value differs from its baseline. Concatenating onto
    ''' Nothing yields a string, and the result stays Nothing when nothing differs, which is the
    ''' value the caller tests.
    ''' </summary>
    Private Function holeAenderungen() As String
        Dim aenderungen As String = Nothing
        If startdate <> edtStartDate.DateTime Then
            aenderungen &= $"Anfangsdatum von {startdate.ToShortDateString} auf {edtStartDate.DateTime.ToShortDateString} geändert.{ControlChars.NewLine}"
        End If

        If enddate <> edtEndDate.DateTime Then
            aenderungen &= $"Enddatum von {enddate.ToShortDateString} auf {edtEndDate.DateTime.ToShortDateString} geändert.{ControlChars.NewLine}"
        End If

        If starttime <> edtStartTime.Time Then
            aenderungen &= $"Startzeit von {starttime.ToShortTimeString} auf {edtStartTime.Time.ToShortTimeString} geändert.{ControlChars.NewLine}"
        End If

        If endtime <> edtEndTime.Time Then
            aenderungen &= $"Endzeit von {endtime.ToShortTimeString} auf {edtEndTime.Time.ToShortTimeString} geändert.{ControlChars.NewLine}"
        End If

        ' A status line is added when the Location text taken at construction differs from the
        ' combo selection.
        If status <> ComboBoxEdit1.SelectedItem = True Then
            aenderungen &= $"Status von {status} auf {ComboBoxEdit1.SelectedItem} geändert.{ControlChars.NewLine}"
        End If

        Return aenderungen
    End Function

    ''' <summary>
    ''' Always False, so the base form never reports this appointment as having unsaved changes.
    ''' </summary>
    Public Overrides Function IsAppointmentChanged(appointment As Appointment) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Fills the editors from the controller's display range, only on the first call. Recurring
    ''' patterns lock the date editors, all-day appointments hide and disable the time editors, and
    ''' the description is always made read-only.
    ''' </summary>
    Protected Sub UpdateIntervalControlsCore()

        If Not started Then
            edtStartDate.EditValue = Controller.DisplayStart.Date
            edtEndDate.EditValue = Controller.DisplayEnd.Date
            ' Builds a Date from the time-of-day ticks alone, for example 09:30 becomes 01.01.0001
            ' 09:30, since the time editors use only the time part.
            edtStartTime.EditValue = New Date(Controller.DisplayStart.TimeOfDay.Ticks)
            edtEndTime.EditValue = New Date(Controller.DisplayEnd.TimeOfDay.Ticks)
            chkAllDay.Checked = Controller.AllDay

            Dim enabledEdit As Boolean = (Not Controller.EditedAppointmentCopy.Type = AppointmentType.Pattern)
            edtStartDate.Enabled = enabledEdit
            edtEndDate.Enabled = enabledEdit

            Dim showTime As Boolean = enabledEdit AndAlso Not Controller.AllDay
            edtStartTime.Visible = showTime
            edtStartTime.Enabled = showTime
            edtEndTime.Visible = showTime
            edtEndTime.Enabled = showTime

            chkAllDay.Enabled = enabledEdit
            tbDescription.Properties.ReadOnly = True
            started = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the edited marker for the appointment's row and registers an empty status plus one
    ''' status per active reason.
    ''' </summary>
    Private Sub UpdateApt(apt As Appointment)

        Dim dt As DataTable = sql.SqlDt(
           $"SELECT TOP 1 s.geaendert,g.Bezeichnung FROM stempel s LEFT OUTER JOIN grund g ON g.ID = s.Grund WHERE s.ID = {apt.Id};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("geaendert")) Then
            If dt.Rows(0)("geaendert") = 1 Then
                LabelControl1.Visible = True
            End If
        End If

        Dim odt As DataTable = sql.SqlDt(
            "SELECT Bezeichnung,Farbe FROM Grund WHERE Aktiv = 1;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        ' Placeholder status with no display name, caption "Leer" and dark grey colour; since
        ' matching uses both name and caption, it is added only once.
        Dim customAppointmentStatus As New DevExpress.XtraScheduler.AppointmentStatus() With {.DisplayName = Nothing, .MenuCaption = "Leer", .Color = Drawing.Color.DarkGray}
        AddStatusIfMissing(customAppointmentStatus)

        For index = 0 To odt.Rows.Count - 1
            Dim AppointmentStatus As New DevExpress.XtraScheduler.AppointmentStatus() With {.DisplayName = odt.Rows(index)("Bezeichnung"), .MenuCaption = odt.Rows(index)("Bezeichnung"), .Color = Drawing.Color.FromArgb(odt.Rows(index)("Farbe"))}
            AddStatusIfMissing(AppointmentStatus)
        Next
    End Sub

    ''' <summary>
    ''' Linear scan of the scheduler storage on the Zeiterfassung form, which all instances of this
    ''' dialog share. A status counts as present when both DisplayName and MenuCaption match. This
    ''' stops LoadFormData and UpdateApt from adding duplicates each time a dialog opens.
    ''' </summary>
    Private Sub AddStatusIfMissing(newStatus As IAppointmentStatus)
        For Each existing As IAppointmentStatus In Zeiterfassung.SchedulerControl1.Storage.Appointments.Statuses
            If existing.DisplayName = newStatus.DisplayName AndAlso existing.MenuCaption = newStatus.MenuCaption Then
                Return
            End If
        Next
        Zeiterfassung.SchedulerControl1.Storage.Appointments.Statuses.Add(newStatus)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Positions in docinfo are name, from, to, total, taken, requested and previous year. The
        ' remainder is total + previous year − (taken + requested), for example 30 + 5 − (10 + 3)
        ' = 22. CDbl parses with the current culture, and fewer than seven fields throws.
        UrlaubsAntragZeigen(docinfo(0), docinfo(1), docinfo(2), docinfo(3), docinfo(4), docinfo(5), CDbl(docinfo(3)) + CDbl(docinfo(6)) - (CDbl(docinfo(4)) + CDbl(docinfo(5))), Now,
                          docinfo(6))
    End Sub

    ''' <summary>
    ''' Loads the Urlaubsantrag.docx template from the application folder, fills every %PLACEHOLDER%
    ''' and saves the result as a new file in a fresh temp folder. The form's own current time is
    ''' passed as DATUMHEUTE, which is converted to a string.
    ''' </summary>
    Private Sub UrlaubsAntragZeigen(MITARBEITERNAME As String, URLAUBVON As String, URLAUBBIS As String, URLAUBGESAMT As String, URLAUBBEANSPRUCHT As String, URLAUBBEANSPRUCHEN As String, URLAUBREST As String, DATUMHEUTE As String, URLAUBVORJAHR As String)
        Dim document = Novacode.DocX.Load(IO.Path.Combine(Application.StartupPath, "Urlaubsantrag.docx"))

        document.ReplaceText("%MITARBEITERNAME%", MITARBEITERNAME)
        document.ReplaceText("%URLAUBVON%", URLAUBVON)
        document.ReplaceText("%URLAUBBIS%", URLAUBBIS)
        document.ReplaceText("%URLAUBGESAMT%", URLAUBGESAMT)
        document.ReplaceText("%URLAUBBEANSPRUCHT%", URLAUBBEANSPRUCHT)
        document.ReplaceText("%URLAUBBEANSPRUCHEN%", URLAUBBEANSPRUCHEN)
        document.ReplaceText("%URLAUBREST%", URLAUBREST)
        document.ReplaceText("%DATUMHEUTE%", DATUMHEUTE)
        document.ReplaceText("%URLAUBVORJAHR%", URLAUBVORJAHR)

        ' Spaces in the whole file name are replaced by underscores, including those in the
        ' employee name, giving Urlaubsantrag_<name>_<dd.MM.yyyy>.docx.
        Dim fn As String = IO.Path.Combine(GetTempFolderGuid(), $"Urlaubsantrag {MITARBEITERNAME} {Date.Now:dd.MM.yyyy}.docx".Replace(" ", "_"))
        document.SaveAs(fn)

        Try
            ' Tries to open the file in Word directly; if that fails, it falls back to opening the
            ' file through its Windows file association.
            Process.Start("WINWORD.EXE", ControlChars.Quote & fn & ControlChars.Quote)
        Catch ex As Exception
            log.Error(ex.Message, ex)
            Process.Start(fn)
        End Try
    End Sub

    ''' <summary>
    ''' Draws GUID names under the temp path until one is free as both file and folder, then creates
    ''' that folder, so each call returns a new empty directory.
    ''' </summary>
    Private Function GetTempFolderGuid() As String
        Dim rdm As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.Guid.NewGuid().ToString())
        While IO.Directory.Exists(rdm) Or IO.File.Exists(rdm)
            rdm = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.Guid.NewGuid().ToString())
        End While
        If Not IO.Directory.Exists(rdm) Then
            IO.Directory.CreateDirectory(rdm)
        End If
        Return rdm
    End Function

    ''' <summary>
    ''' After the user confirms, sets only Datum_End from the end editors; the button's visibility
    ''' is not re-evaluated here.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If XtraMessageBox.Show("Mit dem Abschließen des Datensatzes, ist der Mitarbeiter ausgestempelt und die weitere Zeit wird nicht mitprotokolliert! Wollen Sie wirklich den Datensatz abschließen ?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            sql.SqlSET(String.Format("UPDATE stempel SET Datum_End ='" & edtEndDate.DateTime.ToString("yyyyMMdd") & " " & CType(edtEndTime.Text, Date).ToString("HH:mm:ss") & "' WHERE ID = {0};", id), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        End If
    End Sub

    ''' <summary>
    ''' True only when the row exists and its Datum_End is NULL; a missing row counts as not open.
    ''' </summary>
    Private Function CheckEnddateEmpty(id As Integer) As Boolean
        Dim check As Boolean
        Dim dt As DataTable
        dt = sql.SqlDt($"SELECT Datum_End FROM stempel WHERE id = {id};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0)(0)) Then
                check = False
            Else
                check = True
            End If
        Else
            check = False
        End If

        Return check
    End Function

    ''' <summary>
    ''' Appends the note, then re-runs UpdateApt to refresh the edited marker and the statuses.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        UpdateNotiz(id)
        UpdateApt(apoint)
    End Sub

    Private Sub UpdateNotiz(aptID As Integer)
        ' Note layout: a newline, "NOTIZ vom dd.MM.yyyy HH:mm:ss:", another newline, then the
        ' trimmed text from TextEdit1.
        Dim notiz As String = $"{ControlChars.NewLine}NOTIZ vom {Now.ToString("dd.MM.yyyy HH:mm:ss")}: {ControlChars.NewLine}{TextEdit1.Text.Trim()}"
        ' CONCAT appends on the database side, so the existing history in notiz is kept; single
        ' quotes are doubled for the SQL literal.
        Dim sql_query As String = $"UPDATE stempel SET notiz = CONCAT(notiz,'{notiz.Replace("'", "''")}') WHERE id = {aptID};"

        Try
            sql.SqlSET(sql_query, AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            ' The visible description is extended only after the update succeeded; if it fails,
            ' the error is logged and the text stays unchanged.
            tbDescription.Text += notiz
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Users with recht &gt; 0 who may not edit entries get a view-only dialog: delete, OK, the
    ''' date/time editors and the status combo are disabled, while adding notes stays available.
    ''' </summary>
    Private Sub CustomAppointmentForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Zeiterfassung.recht > 0 AndAlso Not CBool(AppconfigHelper.ReadConfigValue("EintraegeAendern")) Then
            btnDelete.Enabled = False
            btnOk.Enabled = False
            edtEndDate.Enabled = False
            edtStartDate.Enabled = False
            edtStartTime.Enabled = False
            edtEndTime.Enabled = False
            ComboBoxEdit1.Enabled = False
        End If
    End Sub
End Class
