' Builds and feeds the main time-recording window. The constructor reads the logged-in user and
' the database settings, and the Load handler runs a fixed sequence: it checks for updates, may
' adapt the database schema, applies the user's permission level, fills the navigation bar with
' employee groups and employees, and loads labels, statuses and holidays into the scheduler.
' Appointments are stamp rows read again on each fetch, filtered by the visible interval and the
' selected employee, and only once viewsUnlocked is set at the end of loading. The permission
' level in recht decides which employees can be picked, and it is reused by the fetch and the
' context menu.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.Services
Imports DevExpress.XtraScheduler.Services.Implementation
Imports System.Data.SqlClient
Imports System.DirectoryServices.AccountManagement
Imports DevExpress.XtraBars
Imports DevExpress.Dashboard.Viewer
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports WibuCmNET
Imports System.DirectoryServices
Imports System.Management
Imports DevExpress.XtraSplashScreen
Imports TaskScheduler
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraScheduler.Drawing
Imports Microsoft.SqlServer.Management.Smo
Imports log4net

Partial Public Class Zeiterfassung
    Dim startdate As DateTime = Now
    Dim enddate As DateTime = Now
    ''' <summary>
    ''' Gate for appointment fetching; it stays False until Zeiterfassung_Load has built everything
    ''' the fetch and its mappings rely on.
    ''' </summary>
    Dim viewsUnlocked As Boolean = False
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' User ID and connection settings are read before InitializeComponent, so they are already set
    ''' by the time the designer code runs. Any exception is only logged, and construction still
    ''' returns normally.
    ''' </summary>
    Public Sub New()
        log.Debug("Start Sub New()")
        Try
            aktiverBenutzer = Anmeldung.aktiveBenutzerID
            constring = AppconfigHelper.ReadConfigValue("DB_Connectionstring")
            dbart = AppconfigHelper.ReadConfigValue("DB_Art")
            ' The wait form covers the time spent building the designer components and is closed
            ' again right after the skins are enabled.
            SplashScreenManager.ShowForm(Me, GetType(ZeiterfassungNeu.WaitForm1), False, False, False)
            InitializeComponent()
            DevExpress.Skins.SkinManager.EnableFormSkins()
            DevExpress.Skins.SkinManager.EnableMdiFormSkins()
            SplashScreenManager.CloseForm(False)
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
        log.Debug("Ende Sub New()")
    End Sub

#Region "Methods"

    ''' <summary>
    ''' The order matters. Groups must exist before employees are placed into them by index. Labels
    ''' and statuses must be loaded before appointments are mapped onto them. Fetching starts only
    ''' after viewsUnlocked is set near the end.
    ''' </summary>
    Public Sub Zeiterfassung_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        log.Debug("Start Zeiterfassung_Load")
        CheckForUpdateAndUpdate()

        ' Formatting Now as a date string and parsing it back drops the time part, so both
        ' dashboard fields start at midnight today.
        DatumDashboardVon.DateTime = CDate(Now.ToString("dd.MM.yyyy"))
        DatumDashboardBis.DateTime = CDate(Now.ToString("dd.MM.yyyy"))
        ' Labels, statuses and appointments start empty.
        SchedulerStorage1.Appointments.Labels.Clear()
        SchedulerStorage1.Appointments.Statuses.Clear()
        SchedulerStorage1.Appointments.Clear()
        SchedulerStorage2.Appointments.Statuses.Clear()
        SchedulerStorage2.Appointments.Labels.Clear()
        SchedulerStorage2.Appointments.Clear()

        Try
            ' ProductType 3 in Win32_OperatingSystem denotes a server OS. Because Or does not
            ' short-circuit, the start parameter is read even on a server. An exception from
            ' either check is logged, and loading continues without the schema step.
            If GetOSProductType() = 3 Or Fehlerbehandlung.startParameter(0).ToLower = "update" Then
                log.Info("Betriebssystem ist ein Server.")
                log.Info("DB-Schema wird gecheckt.")
                UpdateDBSchema2()
            End If

        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

        ' The permission level is fetched once here and then read by HoleMitarbeiter, the fetch
        ' filter, the context menu and TerminHinzufuegen.
        recht = HoleBerechtigung()
        rechteAktualisieren(recht)

        HoleMitarbeitergruppen()
        HoleMitarbeiter()
        LabelsEintragen()
        StatusEintragen()
        AktionenEintragen()
        ' The logged-in user's ID, as a string, is both the initially selected employee and the
        ' name of that employee's navigation item.
        selectedItem = CStr(Anmeldung.aktiveBenutzerID)
        angemeldeterBenutzer = Anmeldung.aktiveBenutzerID
        DateNavigator1.DateTime = Now
        HoleAnzahlderAnfragen()
        If recht = 2 Then
            lcgMainTerminAnfragen.Text = "Meine Terminanfragen"
        End If
        StartEinfuehrung()
        FeiertageEintragen()

        ' benutzerNeu is not set in this code; when it is True, the settings dialog runs modally
        ' before the timers and the first fetch start.
        If benutzerNeu = True Then
            XtraMessageBox.Show("Der Benutzer ist unvollständig eingerichtet. Bitte ergänzen Sie die ausstehenden Felder im folgenden Fenster.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Using Form As New Einstellungen
                Form.ShowDialog()
            End Using
        End If

        filterControlForAppointments.SetDefaultColumn(filterControlForAppointments.FilterColumns.GetFilterColumnByCaption("Status"))
        Timer1.Start()
        Timer2.Start()
        ' Items are looked up by name, and HoleMitarbeiter names each one after its BenutzerID, so
        ' this selects the logged-in user's link. It needs that user to be active and therefore
        ' present in the bar.
        NavBarControl1.SelectedLink = NavBarControl1.Items.Item(selectedItem.ToString).Links.Item(0)

        DateNavigator1.SelectedRanges.Add(New DevExpress.XtraEditors.Controls.DateRange(DateTime.Now))
        DateNavigator1.HighlightHolidays = True

        DateEdit1.DateTime = Now
        DateEdit2.DateTime = Now
        ' From here on FetchAppointments events load data; the explicit call after it does the
        ' first load for the initial view.
        viewsUnlocked = True
        SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
        log.Debug("Ende Zeiterfassung_Load")
    End Sub

    ''' <summary>
    ''' Selection is disabled while the links are rebuilt and restored to one-per-group at the end.
    ''' Every group's links are cleared first, so repeated calls do not duplicate employees.
    ''' </summary>
    Public Sub HoleMitarbeiter()
        log.Debug("Start HoleMitarbeiter()")
        NavBarControl1.LinkSelectionMode = DevExpress.XtraNavBar.LinkSelectionModeType.Disabled
        NavBarControl1.SmallImages = Me.ImageCollection1
        Dim dtusers As DataTable
        dtusers = sql.SqlDt("SELECT * FROM mitarbeiter WHERE Aktiv = 1;", constring, dbart)
        For j = 0 To NavBarControl1.Groups.Count - 1 Step 1
            NavBarControl1.Groups.Item(j).ItemLinks.Clear()
        Next
        _eigeneGruppe = HoleEigeneGruppe(aktiverBenutzer)

        For i = 0 To dtusers.Rows.Count - 1 Step 1
            Dim navbarItem As New DevExpress.XtraNavBar.NavBarItem
            navbarItem.Caption = String.Format("{0} {1}", dtusers.Rows.Item(i).Item("Vorname"), dtusers.Rows.Item(i).Item("Nachname"))
            navbarItem.Name = dtusers.Rows.Item(i).Item("BenutzerID")
            ' Reads today's stamps from just after midnight up to now. In SQL Server, NULLs sort
            ' first in ascending order, so an open stamp with no Datum_End comes first. That
            ' employee then gets image 0, and anyone whose first row is closed gets image 1.
            Dim dtStempelAktiv = sql.SqlDt(String.Format("SELECT TOP 1 Datum, Datum_End, CONVERT(VARCHAR(8), DATEADD(SECOND, DATEDIFF(SECOND, stempel.Datum, CURRENT_TIMESTAMP), 0), 114) AS Stempelzeit FROM stempel WHERE BenutzerID = {0} AND datum BETWEEN CONVERT(CHAR(10), GETDATE(), 112) + ' 00:00:00:001' AND GETDATE() ORDER BY stempel.Datum_end ASC;", dtusers.Rows.Item(i).Item("BenutzerID")), constring, dbart)
            If dtStempelAktiv.Rows.Count > 0 Then
                If Not IsDBNull(dtStempelAktiv.Rows.Item(0).Item("Datum_End")) Then
                    navbarItem.SmallImageIndex = 1
                Else
                    navbarItem.SmallImageIndex = 0
                End If
            Else
                ' An employee without a stamp today gets image 1, except the first row, which
                ' keeps the item's default image index.
                If i > 0 Then
                    navbarItem.SmallImageIndex = 1
                End If
            End If

            ' Employees without a group go into group 0. Otherwise the gruppe value is used
            ' directly as the group index, so a gruppe of 2 lands in the third group built by
            ' HoleMitarbeitergruppen.
            If IsDBNull(dtusers.Rows.Item(i).Item("gruppe")) Then
                NavBarControl1.Groups.Item(0).ItemLinks.Add(navbarItem)
            Else
                ' Level 1 enables only members of the user's own group, and level 2 only the
                ' user's own item. Any other level, including 0, leaves every item at its default
                ' state.
                Select Case recht
                    Case 1
                        If dtusers.Rows.Item(i).Item("gruppe") = _eigeneGruppe Then
                            navbarItem.Enabled = True
                            navbarItem.AppearanceDisabled.ForeColor = SystemColors.InactiveCaption
                        Else
                            navbarItem.Enabled = False
                        End If

                    Case 2
                        If CDbl(navbarItem.Name) = aktiverBenutzer Then
                            navbarItem.Enabled = True
                        Else
                            navbarItem.Enabled = False
                        End If
                End Select

                NavBarControl1.Groups.Item(dtusers.Rows.Item(i).Item("gruppe")).ItemLinks.add(navbarItem)
            End If
        Next
        NavBarControl1.LinkSelectionMode = DevExpress.XtraNavBar.LinkSelectionModeType.OneInGroup
        log.Debug("Ende HoleMitarbeiter()")
    End Sub

    Public Sub HoleMitarbeitergruppen()
        log.Debug("Start HoleMitarbeitergruppen()")
        ' One group per Benutzergruppen row in gruppenid order, so HoleMitarbeiter can use the
        ' gruppe value as the group index.
        Dim dtGruppen As DataTable = sql.SqlDt("SELECT Bezeichnung FROM Benutzergruppen ORDER BY gruppenid ASC;", constring, dbart)
        NavBarControl1.Groups.Clear()
        For i = 0 To dtGruppen.Rows.Count - 1
            NavBarControl1.Groups.Add(New DevExpress.XtraNavBar.NavBarGroup(CStr(dtGruppen.Rows(i)("Bezeichnung"))) With {.Expanded = True})
        Next
        log.Debug("Ende HoleMitarbeitergruppen()")
    End Sub

    ''' <summary>
    ''' Returns 0 when the employee has no row or a NULL group. That value also equals the index of
    ''' the first navigation group.
    ''' </summary>
    Public Shared Function HoleEigeneGruppe(benutzerID As Integer) As Integer
        Dim dt As DataTable = sql.SqlDt("SELECT gruppe FROM Mitarbeiter WHERE BenutzerID = @id;", ReadConfigValue("DB_Connectionstring"), ReadConfigValue("DB_Art"), New SqlParameter("@id", benutzerID))
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then Return CInt(dt.Rows(0)(0))
        Return 0
    End Function

    ''' <summary>
    ''' Vornamen der aktiven Mitarbeiter für die Anmeldung; läuft vor jedem Hauptfenster, daher Shared.
    ''' </summary>
    Public Shared Function HoleDBBenutzer() As String()
        ' BenutzerID > 0 leaves out ID 0, which the fetch treats as "all employees". A Nothing
        ' result gives an empty array rather than an exception.
        Dim dt As DataTable = sql.SqlDt("SELECT Vorname FROM Mitarbeiter WHERE Aktiv = 1 AND BenutzerID > 0 ORDER BY Vorname;", ReadConfigValue("DB_Connectionstring"), ReadConfigValue("DB_Art"))
        If dt Is Nothing Then Return New String() {}
        Return (From r As DataRow In dt.Rows Select CStr(r("Vorname"))).ToArray()
    End Function

    ''' <summary>
    ''' The scheduler raises this whenever it needs data for a new visible range. Each time, the
    ''' whole result set is queried again and replaces the data source.
    ''' </summary>
    Private Sub SchedulerStorage1_FetchAppointments(sender As Object, e As FetchAppointmentsEventArgs) Handles SchedulerStorage1.FetchAppointments
        log.Debug("Start SchedulerStorage1_FetchAppointments()")
        SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
        log.Debug("Ende SchedulerStorage1_FetchAppointments()")
    End Sub

    Private Sub SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked As Boolean)
        log.Debug("Start SchedulerStorage1_FetchAppointmentsExtracted()")
        ' Nothing is fetched before groups, employees, labels and statuses are loaded.
        If Not viewsUnlocked Then Exit Sub
        ' A stamp is fetched when it overlaps this interval: it starts before the interval's end
        ' and ends after its start. A stamp without Datum_End counts as running until now, so an
        ' open stamp from earlier today still shows in today's view.
        Dim bereich As TimeIntervalCollection = SchedulerControl1.ActiveView.GetVisibleIntervals()
        ' Employee "0" stands for all employees, which only admins get.
        Dim alle As Integer = If(selectedItem = "0" AndAlso recht = 0, 1, 0)
        ' Rows with Status 2 or sichtbar other than 1 are excluded. When selectedItem is Nothing,
        ' the logged-in user's ID is used instead, so the @id parameter always has a value.
        Dim dt As DataTable = sql.SqlDt("SELECT s.ID, s.BenutzerID, s.Datum, ISNULL(s.Datum_End, GETDATE()) AS Datum_End, s.Grund, s.notiz, m.gruppe, m.Vorname + ' ' + m.Nachname + ISNULL(' - ' + g.Bezeichnung, '') AS Betreff FROM stempel s JOIN Mitarbeiter m ON m.BenutzerID = s.BenutzerID LEFT JOIN grund g ON g.ID = s.Grund WHERE s.sichtbar = 1 AND s.Status <> 2 AND s.Datum < @bis AND ISNULL(s.Datum_End, GETDATE()) > @von AND (@alle = 1 OR s.BenutzerID = @id);", constring, dbart,
                                        New SqlParameter("@von", bereich.Start), New SqlParameter("@bis", bereich.End), New SqlParameter("@alle", alle), New SqlParameter("@id", If(selectedItem, CStr(aktiverBenutzer))))
        ' The mappings are assigned on every fetch before the data source is swapped. Status comes
        ' from the Grund column and Label from the employee's gruppe, each through its converter.
        With SchedulerStorage1.Appointments.Mappings
            .AppointmentId = "ID"
            .Start = "Datum"
            .End = "Datum_End"
            .Subject = "Betreff"
            .Description = "notiz"
            .ResourceId = "BenutzerID"
            .Status = "Grund"
            .StatusConverter = New StatusConverter
            .Label = "gruppe"
            .LabelConverter = New LabelConverter
        End With
        SchedulerStorage1.Appointments.DataSource = dt
        ResourceMapping(selectedItem, Nothing)
        log.Debug("Ende SchedulerStorage1_FetchAppointmentsExtracted()")
    End Sub

    Private Sub FeiertageEintragen()
        log.Debug("Start FeiertageEintragen()")
        ' Only the holidays switched on in the settings (key = name) are marked in the calendar.
        Dim feiertage As FeiertagLogic = FeiertagLogic.GetInstance(Now.Year)
        ' Fixed and movable holidays for the current year are merged. Each one is added only when
        ' the config value under its trimmed name converts to True.
        For Each f As Feiertag In feiertage.FesteFeiertage.Concat(feiertage.VariableFeiertage)
            If CBool(ReadConfigValue(Trim(f.Name))) Then SchedulerControl1.WorkDays.Add(New Holiday(f.Datum, f.Name))
        Next
        log.Debug("Ende FeiertageEintragen()")
    End Sub

    Private Sub CheckForUpdateAndUpdate()
        log.Debug("Start CheckForUpdateAndUpdate()")
        ' Nothing happens unless the Update setting is on and the update host answers. Any
        ' download or parse failure is logged, and startup continues.
        If My.Settings.Update AndAlso IsConnectionAvailable() Then
            Try
                Dim neueVersion As New Version(New Net.WebClient().DownloadString(remotepath & "version.txt").Trim())
                ' Version compares its components numerically, so 1.10 counts as newer than 1.9,
                ' which a plain string comparison would get wrong.
                If neueVersion > New Version(Application.ProductVersion) Then
                    XtraMessageBox.Show($"Eine neue Version ({neueVersion}) ist verfügbar.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Using frm As New Changelog
                        frm.ShowDialog()
                    End Using
                End If
            Catch ex As Exception
                log.Error(ex.Message, ex)
            End Try
        End If
        log.Debug("Ende CheckForUpdateAndUpdate()")
    End Sub

    ''' <summary>
    ''' True, wenn der Update-Server (Host von remotepath) antwortet.
    ''' </summary>
    Public Shared Function IsConnectionAvailable() As Boolean
        Try
            ' Only scheme, host and port of remotepath are requested, with a five-second timeout.
            Dim anfrage As Net.WebRequest = Net.WebRequest.Create(New Uri(remotepath).GetLeftPart(UriPartial.Authority))
            anfrage.Timeout = 5000
            anfrage.GetResponse().Close()
            Return True
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub StatusEintragen()
        log.Debug("Start StatusEintragen()")
        SchedulerStorage1.Appointments.Statuses.Clear()
        Dim dtStatus As DataTable
        dtStatus = sql.SqlDt("SELECT Bezeichnung,Farbe FROM Grund;", constring, dbart)

        ' The built-in stamp status is always added first, at index 0, so the Grund rows follow at
        ' indexes 1 and up, in the order the query returns them.
        Dim zStatus As New AppointmentStatus()
        zStatus.DisplayName = "Ein/ -Ausgestempelt"
        zStatus.MenuCaption = "Ein/ -Ausgestempelt"
        zStatus.Color = Color.FromArgb(141, 179, 226)
        SchedulerStorage1.Appointments.Statuses.Add(zStatus)

        For i = 0 To dtStatus.Rows.Count - 1 Step 1
            Dim status As New AppointmentStatus()
            status.DisplayName = dtStatus.Rows.Item(i).Item("Bezeichnung")
            status.MenuCaption = dtStatus.Rows.Item(i).Item("Bezeichnung")
            ' Here Farbe is one packed ARGB integer, as the Labels form writes it.
            status.Color = Color.FromArgb(dtStatus.Rows.Item(i).Item("Farbe"))
            SchedulerStorage1.Appointments.Statuses.Add(status)
        Next
        log.Debug("Ende StatusEintragen()")
    End Sub

    Public Sub LabelsEintragen()
        log.Debug("Start LabelsEintragen()")
        SchedulerStorage1.Appointments.Labels.Clear()
        Dim dtAppointment As DataTable
        ' Labels are read in the same gruppenid order as the navigation groups. A group with a
        ' NULL colour still adds a white placeholder label, so label positions stay aligned with
        ' group order.
        dtAppointment = sql.SqlDt("SELECT Farbe,Bezeichnung FROM Benutzergruppen ORDER BY gruppenid ASC;", constring, dbart)
        For i = 0 To dtAppointment.Rows.Count - 1 Step 1
            Dim Label As New AppointmentLabel()
            If IsDBNull(dtAppointment.Rows.Item(i).Item("Farbe")) = False Then
                ' Farbe here is a comma-separated string of alpha, red, green and blue. For
                ' example, "255,141,179,226" yields an opaque colour with red 141, green 179 and
                ' blue 226. Each part is converted to Integer implicitly.
                Dim Splitted() As String = dtAppointment.Rows.Item(i).Item("Farbe").ToString.Split(",")
                Label.Color = Color.FromArgb(Splitted(0), Splitted(1), Splitted(2), Splitted(3))
                Label.DisplayName = dtAppointment.Rows.Item(i).Item("Bezeichnung")
                Label.MenuCaption = dtAppointment.Rows.Item(i).Item("Bezeichnung")
                SchedulerStorage1.Appointments.Labels.Add(Label)
            Else
                Label.Color = Color.White
                Label.DisplayName = "Nicht zugeordnet"
                SchedulerStorage1.Appointments.Labels.Add(Label)
            End If
        Next
        log.Debug("Ende LabelsEintragen()")
    End Sub

#End Region

    Private Sub Zeiterfassung_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        log.Debug("Zeiterfassung_FormClosed")
        NotifyIcon1.Visible = False
        ' Closing this window ends the whole application, after the tray icon is hidden so it does
        ' not stay behind.
        Application.Exit()
    End Sub

    Private Sub Zeiterfassung_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        log.Debug("Start Zeiterfassung_FormClosing()")
        ' Every .xml file at the top level of the per-user application data folder is deleted on
        ' each close. Subfolders are not touched.
        Dim folder As String = Application.LocalUserAppDataPath
        Dim ext As String = "*.xml"
        Dim fileList As String() = System.IO.Directory.GetFiles(folder, ext, IO.SearchOption.TopDirectoryOnly)
        For Each File In fileList
            System.IO.File.Delete(File)
        Next
        log.Debug("Ende Zeiterfassung_FormClosing()")
    End Sub

    Function GetOSProductType() As Integer
        log.Debug("Start GetOSProductType")
        Dim type As Integer = 0
        Try
            ' If the query yields several objects, the last one's ProductType wins. On failure the
            ' result stays 0, which never matches the server check in Zeiterfassung_Load.
            Using searcher = New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
                For Each s As ManagementObject In searcher.Get()
                    type = CUInt(s.GetPropertyValue("ProductType"))
                Next
            End Using
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
        log.Debug("Rückgabewert:" & type.ToString)
        log.Debug("Ende GetOSProductType")
        Return type
    End Function

    Private Sub UpdateDBSchema2()
        log.Debug("Start UpdateDBSchema2()")
        ' {0} is the table name. A missing table is created with nothing but an identity Id
        ' column, and the following column checks then add the remaining columns.
        Dim sqlquery = "IF NOT EXISTS (SELECT * FROM [information_schema].[tables] WHERE table_name = '{0}' AND table_schema = 'dbo') " &
                    "BEGIN " &
                    "CREATE TABLE [dbo].{0} (Id int IDENTITY(1,1) NOT NULL) " &
                    "END"
        ' {1} is the column name and {2} the data type. The fourth argument passed to
        ' String.Format has no placeholder in this template, so it only shows up in the log line.
        Dim sqlqueryspalten = "IF NOT EXISTS (SELECT * FROM [information_schema].[columns] WHERE table_name = '{0}' AND table_schema = 'dbo' AND column_name = '{1}') " &
        "BEGIN " &
            "ALTER TABLE [dbo].[{0}] ADD {1} {2} " &
    "END"
        Try
            Using con As New SqlConnection(constring)
                Dim svrConnection As New Microsoft.SqlServer.Management.Common.ServerConnection(con)
                Dim svr As New Server(svrConnection)

                log.Info("Musterschema wird eingelesen")
                Dim dbinfoschema As String = My.Resources.dbinfoschema
                ' Each resource line is split on CR and then on semicolons, and fields 1 to 4 are
                ' read as table, column, type and length. A line feed left at the start of a line
                ' sits in field 0, which is never read. A line with fewer than five fields throws,
                ' which aborts the whole loop into the catch.
                For Each s In dbinfoschema.Split(ControlChars.Cr)
                    Dim infos = s.Split(CChar(";"))
                    Dim tabelle = infos(1)
                    log.Info(String.Format("Tabelle {0} wird gecheckt.", tabelle))
                    log.Info("Sql-Query wird durchgeführt: " & String.Format(sqlquery, tabelle))
                    ' The table check runs before the column check for each line, so the ALTER
                    ' TABLE always finds its table.
                    svr.ConnectionContext.ExecuteNonQuery(String.Format(sqlquery, tabelle), Microsoft.SqlServer.Management.Common.ExecutionTypes.Default)
                    Dim spalte = infos(2)
                    Dim datentyp = infos(3)
                    Dim typlänge = infos(4)
                    log.Info(String.Format("Spalte {0} (Datentyp:{1};Typlänge:{2}) wird gecheckt.", spalte, datentyp, typlänge))
                    log.Info("Sql-Query wird durchgeführt: " & String.Format(sqlqueryspalten, tabelle, spalte, datentyp, typlänge))
                    svr.ConnectionContext.ExecuteNonQuery(String.Format(sqlqueryspalten, tabelle, spalte, datentyp, typlänge), Microsoft.SqlServer.Management.Common.ExecutionTypes.Default)
                Next
            End Using

        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
        log.Debug("Ende UpdateDBSchema2()")
    End Sub

    Private Sub StartEinfuehrung()
        log.Debug("Start StartEinfuehrung()")
        ' The introduction is shown on a first start, or otherwise when the stempel table has no
        ' rows at all.
        If ersterStart = True Then
            Using Einführung As New Einführung
                Einführung.ShowDialog()
            End Using
        Else
            Dim dtStempelCount As DataTable = sql.SqlDt("SELECT COUNT(*) FROM stempel;", constring, dbart)
            If Not IsDBNull(dtStempelCount.Rows(0).Item(0)) Then
                If CInt(dtStempelCount.Rows(0).Item(0)) <= 0 Then
                    Using Einführung As New Einführung
                        Einführung.ShowDialog()
                    End Using
                End If
            End If
        End If
        log.Debug("Ende StartEinfuehrung()")
    End Sub

    Private Sub schedulerControl_EditAppointmentFormShowing(ByVal sender As Object, ByVal e As AppointmentFormEventArgs) Handles SchedulerControl1.EditAppointmentFormShowing
        log.Debug("Start schedulerControl_EditAppointmentFormShowing()")
        ' An appointment without an Id is marked handled, so no form at all opens for it, neither
        ' the default one nor the custom one.
        Select Case e.Appointment.Id
            Case Is = Nothing
                e.Handled = True
                log.Debug("Ende schedulerControl_EditAppointmentFormShowing()")
                Exit Sub
        End Select

        Dim apt As Appointment = e.Appointment
        If apt.Id <> Nothing Then
            Try
                Dim form As CustomAppointmentForm = New CustomAppointmentForm(CType(sender,  _
                    SchedulerControl), apt)
                Try
                    ' The closed flag is set before the dialog opens, so the form can take it into
                    ' account from the start.
                    form.TerminIstGeschlossen = CheckAppointmentClosed(apt.Id)
                    form.LookAndFeel.ParentLookAndFeel = Me.SchedulerControl1.LookAndFeel
                    e.DialogResult = form.ShowDialog()

                    ' After the dialog, labels are rebuilt and appointments fetched again so that
                    ' edits show at once. naviselcted is True only during that reload and is reset
                    ' right after it.
                    LabelsEintragen()
                    If selectedItem IsNot Nothing Then
                        naviselcted = True
                        SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
                        naviselcted = False
                    Else
                        naviselcted = True
                        SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
                        naviselcted = False
                    End If
                    ' Handle the AppointmentFormShowing event to 
                    ' prevent the appointment from being edited in the default 
                    ' appointment form and stop the event propagation. 
                    e.Handled = True
                Catch ex As Exception
                    log.Error(ex.Message, ex)
                Finally
                    form.Dispose()
                End Try
            Catch ex As Exception
                log.Error(ex.Message, ex)
            End Try

        Else
            Dim form As CustomAppointmentForm = New CustomAppointmentForm(CType(sender,  _
                SchedulerControl), apt)
            Try
                form.LookAndFeel.ParentLookAndFeel = Me.SchedulerControl1.LookAndFeel
                e.DialogResult = form.ShowDialog()
                LabelsEintragen()
                If selectedItem IsNot Nothing Then
                    naviselcted = True
                    SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
                    naviselcted = False
                Else
                    naviselcted = True
                    SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
                    naviselcted = False
                End If

                SchedulerControl1.Refresh()

                ' Handle the AppointmentFormShowing event to 
                ' prevent the appointment from being edited in the default 
                ' appointment form and stop the event propagation. 
                e.Handled = True
            Finally
                form.Dispose()
            End Try
        End If
        log.Debug("Ende schedulerControl_EditAppointmentFormShowing()")
    End Sub

    Private Sub SchedulerControl1_InitAppointmentImages(ByVal sender As Object, ByVal e As AppointmentImagesEventArgs) Handles SchedulerControl1.InitAppointmentImages
        Try
            ' Both checks run for each appointment the scheduler lays out. Any exception is logged
            ' so that drawing the remaining appointments is not interrupted.
            If CheckAppointmentEdited(e.Appointment.Id) Then
                Dim Push_Pin As New AppointmentImageInfo()
                Push_Pin.Image = My.Resources.Push_Pin
                e.ImageInfoList.Add(Push_Pin)
            End If
            If CheckAppointmentActive(e.Appointment.Id) Then
                Dim lockedBookmarkImage As New AppointmentImageInfo()
                lockedBookmarkImage.Image = My.Resources.bookmark
                e.ImageInfoList.Add(lockedBookmarkImage)
            End If
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub

    Private Sub SchedulerControl1_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.PopupMenuShowingEventArgs) Handles SchedulerControl1.PopupMenuShowing
        log.Debug("Start SchedulerControl1_PopupMenuShowing()")
        ' Default menu items at positions 0, 1, 3 and 4 are hidden, and position 2 stays visible.
        e.Menu.Items(0).Visible = False
        e.Menu.Items(1).Visible = False
        e.Menu.Items(3).Visible = False
        e.Menu.Items(4).Visible = False
        ' Levels 0, 1 and 2 each get the same new "Neuer Eintrag" item. Any other level gets no
        ' add entry. A fresh item and handler are created every time the menu opens.
        Select Case recht
            Case 0
                Dim NewEntry As DXMenuItem = New DXMenuItem() With {
                    .Caption = "Neuer Eintrag",
                    .Enabled = True,
                    .Image = My.Resources.timelineview_16x16,
                    .Visible = True
                    }
                e.Menu.Items.Add(NewEntry)
                AddHandler NewEntry.Click,
                    Sub(sender0 As Object, e0 As System.EventArgs)
                        TerminHinzufuegen()
                    End Sub
            Case 1
                Dim NewEntry As DXMenuItem = New DXMenuItem() With {
                    .Caption = "Neuer Eintrag",
                    .Enabled = True,
                    .Image = My.Resources.timelineview_16x16,
                    .Visible = True
                    }
                e.Menu.Items.Add(NewEntry)
                AddHandler NewEntry.Click,
                    Sub(sender0 As Object, e0 As System.EventArgs)
                        TerminHinzufuegen()
                    End Sub
            Case 2
                Dim NewEntry As DXMenuItem = New DXMenuItem() With {
                    .Caption = "Neuer Eintrag",
                    .Enabled = True,
                    .Image = My.Resources.timelineview_16x16,
                    .Visible = True
                    }
                e.Menu.Items.Add(NewEntry)
                AddHandler NewEntry.Click,
                  Sub(sender0 As Object, e0 As System.EventArgs)
                      TerminHinzufuegen()
                  End Sub
        End Select
        log.Debug("Ende SchedulerControl1_PopupMenuShowing()")
    End Sub

    Private Sub TerminHinzufuegen()
        log.Debug("Start TerminHinzufuegen()")
        Using NeuerTermin As New NeuerTermin
            NeuerTermin.aktiverBenutzer = aktiverBenutzer
            ' The dates come from the date navigator's selection, while the times come from the
            ' scheduler's selected interval.
            NeuerTermin.dtstart.DateTime = DateNavigator1.SelectionStart
            NeuerTermin.dtend.DateTime = DateNavigator1.SelectionEnd
            NeuerTermin.teStart.Time = SchedulerControl1.SelectedInterval.Start
            NeuerTermin.teEnd.Time = SchedulerControl1.SelectedInterval.End
            NeuerTermin.recht = recht
            NeuerTermin.ShowDialog()

            ' Request count and scheduler data are refreshed after the dialog closes, whatever the
            ' result of the dialog.
            HoleAnzahlderAnfragen()
            refreshdata()
        End Using
        log.Debug("Ende TerminHinzufuegen()")
    End Sub

    Private Sub btnConfigDB_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnConfigDB.ItemClick
        log.Debug("Start btnConfigDB_ItemClick()")
        Using Data As New Datenbank
            ' Both flags are set on the Datenbank type itself rather than on the Data instance,
            ' before the dialog opens.
            Datenbank.boolweiter = True
            Datenbank.dbwechsel = True
            Data.ShowDialog()
        End Using
        log.Debug("Ende btnConfigDB_ItemClick()")
    End Sub

    Private Sub btn_label_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnConfigStatus.ItemClick
        log.Debug("Start btn_label_ItemClick()")
        Using Mlabel As New Labels
            Mlabel.ShowDialog()
        End Using
        ' The label dialog may change the Grund rows, so appointments are fetched again and the
        ' statuses are then rebuilt from the Grund table.
        naviselcted = True
        SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
        naviselcted = False
        StatusEintragen()
        log.Debug("Ende btn_label_ItemClick()")
    End Sub

End Class
