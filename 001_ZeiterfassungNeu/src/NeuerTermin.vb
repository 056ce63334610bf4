''' <summary>
''' Records an entry for one employee over one or more days after the fact. Load fills the reason
''' lookup with the active reasons and a leading entry 0 for plain clock in/out. The save handler
''' checks the range and uses recht and the reason's bestaetigung flag to decide whether the rows
''' become requests. It builds a leave summary string for the reason named Urlaub and inserts one
''' stempel row per day, linking several days by one verkettung number. The caller sets
''' aktiverBenutzer and recht, which otherwise stay 0.
''' </summary>
Public Class NeuerTermin

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' Employee the rows are written for and whose leave figures fill the summary.
    ''' </summary>
    Public aktiverBenutzer As Integer
    ''' <summary>
    ''' Only a non-zero value lets a confirmation-flagged reason become a request; 0 stores it as
    ''' confirmed.
    ''' </summary>
    Public recht As Integer

    Private Sub NeuerTermin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        log.Debug("Start NeuerTermin_Load()")
        Dim dt As DataTable = sql.SqlDt("SELECT ID, Bezeichnung FROM grund WHERE Aktiv = 1 ORDER BY ID;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        ' 0 steht für den einfachen Ein-/Ausstempel-Eintrag ohne Grund.
        dt.Rows.InsertAt(dt.NewRow(), 0)
        dt.Rows(0)("ID") = 0
        dt.Rows(0)("Bezeichnung") = "Ein-/Ausgestempelt"
        LookUpEdit1.Properties.DataSource = dt
        LookUpEdit1.Properties.DisplayMember = "Bezeichnung"
        LookUpEdit1.Properties.ValueMember = "ID"
        ' Preselecting 0 means that saving without choosing a reason writes a stamp with a NULL
        ' Grund.
        LookUpEdit1.EditValue = 0
        log.Debug("Ende NeuerTermin_Load()")
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        log.Debug("Start SimpleButton1_Click()")
        Dim constring As String = AppconfigHelper.ReadConfigValue("DB_Connectionstring")
        Dim dbart As String = AppconfigHelper.ReadConfigValue("DB_Art")
        Dim von As Date = dtstart.DateTime.Date
        Dim bis As Date = dtend.DateTime.Date
        ' Only the times of day are compared, so 22:00 to 06:00 is rejected even across two dates;
        ' von equal to Date.MinValue stops a start date that was never set.
        If von = Date.MinValue OrElse bis < von OrElse teEnd.Time.TimeOfDay <= teStart.Time.TimeOfDay Then
            XtraMessageBox.Show("Das Ende muss nach dem Beginn liegen.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim grund As Integer = CInt(LookUpEdit1.EditValue)
        Dim anfrage As Boolean = False
        Dim dokument As Object = DBNull.Value
        If grund > 0 Then
            ' Gründe mit Bestätigung werden zur Anfrage, außer ein Admin trägt sie ein.
            Dim dt As DataTable = sql.SqlDt("SELECT bestaetigung, Bezeichnung FROM grund WHERE ID = @id;", constring, dbart, New SqlParameter("@id", grund))
            ' A reason ID with no grund row leaves anfrage False, so the entry is stored as a
            ' normal stamp.
            anfrage = recht <> 0 AndAlso dt.Rows.Count > 0 AndAlso CBool(dt.Rows(0)("bestaetigung"))
            ' Urlaub hält die Werte für den Urlaubsantrag (CustomAppointmentForm): Name;von;bis;Anspruch;genommen;beantragt;Vorjahr.
            If dt.Rows.Count > 0 AndAlso CStr(dt.Rows(0)("Bezeichnung")) = "Urlaub" Then
                ' The requested amount is (bis - von).Days + 1 calendar days, so Friday to Monday
                ' gives 4 with the weekend included; the claimed figure is counted over all of
                ' von's year.
                dokument = String.Join(";", ZeiterfassungBase.GetEmployeeNameByID(aktiverBenutzer), von.ToString("dd.MM.yyyy"), bis.ToString("dd.MM.yyyy"), Zeiterfassung.GetTotalHolidaysThisYear(aktiverBenutzer),
                                       Zeiterfassung.GetClaimedHolidayAmount(aktiverBenutzer, New Date(von.Year, 1, 1).ToString(), New Date(von.Year, 12, 31).ToString()), (bis - von).Days + 1, Zeiterfassung.GetResturlaubVorjahr(CStr(aktiverBenutzer)))
            End If
        End If

        ' Mehrere Tage bilden eine Kette mit gemeinsamer Verkettungsnummer.
        Dim verkettung As Object = DBNull.Value
        ' Only a range of two or more days gets a number, the maximum plus one; with 41 as the
        ' highest stored value, every row of this range gets 42.
        If bis > von Then verkettung = CInt(sql.SqlDt("SELECT ISNULL(MAX(verkettung),0)+1 FROM stempel;", constring, dbart).Rows(0)(0))

        Dim tag As Date = von
        ' Both ends are included, and each day repeats the same start and end times, so three days
        ' give three rows of equal length.
        While tag <= bis
            ' @s ist sichtbar und Status zugleich: 0 für eine Anfrage, sonst 1.
            sql.SqlSET("INSERT INTO stempel (BenutzerID, Datum, Datum_End, Grund, sichtbar, Status, zeitprofil, notiz, verkettung, dokument) VALUES (@id, @von, @bis, @grund, @s, @s, @profil, @notiz, @verkettung, @dokument);", constring, dbart,
                       New SqlParameter("@id", aktiverBenutzer),
                       New SqlParameter("@von", tag + teStart.Time.TimeOfDay),
                       New SqlParameter("@bis", tag + teEnd.Time.TimeOfDay),
                       New SqlParameter("@grund", If(grund > 0, CObj(grund), DBNull.Value)),
                       New SqlParameter("@s", If(anfrage, 0, 1)),
                       New SqlParameter("@profil", ZeiterfassungBase.GetTimeProfilIDByDate(tag, aktiverBenutzer)),
                       New SqlParameter("@notiz", If(String.IsNullOrEmpty(MemoEdit1.Text), CObj(DBNull.Value), MemoEdit1.Text)),
                       New SqlParameter("@verkettung", verkettung), New SqlParameter("@dokument", dokument))
            tag = tag.AddDays(1)
        End While

        XtraMessageBox.Show(If(anfrage, "Die Anfrage wurde gespeichert und wartet auf Bestätigung.", "Der Eintrag wurde gespeichert."), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.DialogResult = DialogResult.OK
        log.Debug("Ende SimpleButton1_Click()")
    End Sub
End Class
