' Handles the main time-tracking ribbon form's events. Scheduler edits and deletions of stamp
' entries are written back to the database, data reloads when the navigation selection, date range
' or settings change, and ribbon items are enabled or hidden by the permission level held in
' recht. refreshdata is the central reload: it refetches appointments through
' SchedulerStorage1_FetchAppointmentsExtracted with naviselcted raised for the call, rereads
' permission and lists, rebuilds the request grids and the leave scheduler, and rewrites the
' summary. AnfrageBearbeiten changes or deletes a request chain and then calls refreshdata.
' ZeitInfoSchreiben2 turns selectedItem and the DateEdit1/DateEdit2 range into balance and holiday
' lines.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid
Imports DevExpress.XtraNavBar
Imports System.Data.SqlClient
Imports DevExpress.XtraScheduler.Outlook
Imports DevExpress.XtraGrid.Views.Base
Imports System.DirectoryServices.AccountManagement
Imports ZeiterfassungNeu.Datenabgleich
Imports ZeiterfassungNeu.HelperClass
Imports DevExpress.XtraSplashScreen
Imports ZeiterfassungNeu.HelperClass.AppconfigHelper
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports DevExpress.Office.Utils
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Printing
Imports DevExpress.XtraScheduler.Printing
Imports DevExpress.Printing.Native

Partial Public Class Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind this storage's AppointmentsChanged
    ''' and AppointmentDeleting events.
    ''' </summary>
    Private WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage

#Region "Apt Changed"

    ''' <summary>
    ''' Writes the status key of each appointment selected in SchedulerControl1 back to stempel and
    ''' marks the row with geaendert = 1. Rows are matched by exact start, end and ID, with times
    ''' formatted to the millisecond, and TOP (1) limits each update to one row. recht 0 always
    ''' writes. A recht above 0 writes only when the config value EintraegeAendern is true;
    ''' otherwise it shows a message and writes nothing. A negative recht writes nothing.
    ''' </summary>
    Private Sub SchedulerStorage1_AppointmentsChanged(sender As Object, e As PersistentObjectsEventArgs) Handles SchedulerStorage1.AppointmentsChanged
        log.Debug("Start SchedulerStorage1_AppointmentsChanged()")
        If recht > 0 Then
            If ReadConfigValue("EintraegeAendern") Then
                ' The loop walks the control's selection, not e, so only the currently selected
                ' appointments are written.
                For SelIndex As Integer = 0 To SchedulerControl1.SelectedAppointments.Count - 1
                    Dim apt As Appointment = SchedulerControl1.SelectedAppointments(SelIndex)
                    sql.SqlSET(String.Format("UPDATE TOP (1) stempel SET grund = {0},geaendert=1 WHERE Datum = '{1:yyyyMMdd HH:mm:ss:fff}' AND Datum_End = '{2:yyyyMMdd HH:mm:ss:fff}' AND ID = {3};", apt.StatusKey, apt.Start, apt.End, apt.Id), constring, dbart)
                Next SelIndex
            Else
                XtraMessageBox.Show("Die Funktion wurde von der Administration deaktiviert.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        ElseIf recht = 0 Then
            For SelIndex As Integer = 0 To SchedulerControl1.SelectedAppointments.Count - 1
                Dim apt As Appointment = SchedulerControl1.SelectedAppointments(SelIndex)
                sql.SqlSET(String.Format("UPDATE TOP (1) stempel SET grund = {0},geaendert=1 WHERE Datum = '{1:yyyyMMdd HH:mm:ss:fff}' AND Datum_End = '{2:yyyyMMdd HH:mm:ss:fff}' AND ID = {3};", apt.StatusKey, apt.Start, apt.End, apt.Id), constring, dbart)
            Next SelIndex
        End If
        log.Debug("Ende SchedulerStorage1_AppointmentsChanged()")
    End Sub

#End Region
#Region "NavBar Changes"

    ''' <summary>
    ''' Runs when a navigation link is picked and does nothing when the group has no selected link.
    ''' The link's ItemName goes into selectedItem, which refreshdata, ZeitInfoSchreiben2 and the
    ''' dashboard handlers read as the shown employee.
    ''' </summary>
    Private Sub NavBarControl1_SelectedLinkChanged(sender As Object, e As DevExpress.XtraNavBar.ViewInfo.NavBarSelectedLinkChangedEventArgs) Handles NavBarControl1.SelectedLinkChanged
        log.Debug("Start NavBarControl1_SelectedLinkChanged()")
        Dim group As NavBarGroup = e.Group
        If Not (group.SelectedLink Is Nothing) Then
            selectedItem = group.SelectedLink.ItemName
            ' Handle the link selection.

            SplashScreenManager.ShowForm(Me, GetType(WaitForm1), True, True, False, ParentFormState.Locked)
            Me.Cursor = Cursors.WaitCursor

            ' All three branches refetch with naviselcted True only for the duration of the call.
            ' Only when start equals end, a single selected day, are the date edits synced to the
            ' navigator.
            If DateNavigator1.SelectionEnd > DateNavigator1.SelectionStart Then
                naviselcted = True
                SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
                naviselcted = False
            ElseIf DateNavigator1.SelectionEnd < DateNavigator1.SelectionStart Then
                naviselcted = True
                SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
                naviselcted = False
            Else
                naviselcted = True
                SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
                naviselcted = False
                ' A changed DateTime raises EditValueChanged, which already writes the summary.
                ' The direct call covers the case where the value stays the same and no event
                ' fires.
                If DateEdit1.DateTime = DateNavigator1.SelectionStart Then
                    ZeitInfoSchreiben2(boolStichtag)
                Else
                    DateEdit1.DateTime = DateNavigator1.SelectionStart
                End If

                If DateEdit2.DateTime = DateNavigator1.SelectionEnd Then
                    ZeitInfoSchreiben2(boolStichtag)
                Else
                    DateEdit2.DateTime = DateNavigator1.SelectionEnd
                End If
            End If

            ' After the wait form closes, the summary is written once more, so with one selected
            ' day it can be written several times in a row.
            SplashScreenManager.CloseForm(False)
            ZeitInfoSchreiben2(boolStichtag)
            Me.Cursor = Cursors.Default
        End If
        log.Debug("Ende NavBarControl1_SelectedLinkChanged()")
    End Sub
#End Region
#Region "Einstellungen ändern"

    ''' <summary>
    ''' Opens the settings dialog modally. After it closes, labels, permission and all data are
    ''' reloaded so changes made there show at once.
    ''' </summary>
    Private Sub btnConfigMitarbeiter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnConfigMitarbeiter.ItemClick
        log.Debug("Start btnConfigMitarbeiter_ItemClick()")
        Using fenster As New Einstellungen
            fenster.ShowDialog()
        End Using

        LabelsEintragen()

        recht = HoleBerechtigung()
        refreshdata()
        log.Debug("Ende btnConfigMitarbeiter_ItemClick()")
    End Sub
#End Region
#Region "Eintrag löschen"

    ''' <summary>
    ''' Checks permission before the storage removes an appointment. recht 0 calls DeleteApt without
    ''' a config check; 1 and 2 need EintraegeLöschen. For recht 1, DeleteApt runs but e.Cancel =
    ''' True keeps the appointment in the storage. For recht 2 the storage removes it as well. Any
    ''' other recht skips DeleteApt and leaves e.Cancel unset.
    ''' </summary>
    Private Sub SchedulerStorage1_AppointmentDeleting(sender As Object, e As PersistentObjectCancelEventArgs) Handles SchedulerStorage1.AppointmentDeleting
        log.Debug("Start SchedulerStorage1_AppointmentDeleting()")

        Select Case recht
            Case 0
                DeleteApt(e)
            Case 1
                If ReadConfigValue("EintraegeLöschen") Then
                    DeleteApt(e)
                    e.Cancel = True
                Else
                    XtraMessageBox.Show("Die Funktion wurde von der Administration deaktiviert.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
            Case 2
                If ReadConfigValue("EintraegeLöschen") Then
                    DeleteApt(e)
                Else
                    XtraMessageBox.Show("Die Funktion wurde von der Administration deaktiviert.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Cancel = True
                End If
        End Select
        log.Debug("Ende SchedulerStorage1_AppointmentDeleting()")
    End Sub
#End Region
#Region "Refresh function"

    ''' <summary>
    ''' Toolbar button that runs the full reload.
    ''' </summary>
    Private Sub BarButtonItem9_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem9.ItemClick
        refreshdata()
    End Sub
    ''' <summary>
    ''' Order matters here: appointments are fetched first, then the permission is reread before
    ''' HoleAnzahlderAnfragen and rechteAktualisieren, which both use recht. The summary and both
    ''' scheduler views are refreshed last so they show the freshly loaded data.
    ''' </summary>
    Sub refreshdata()
        log.Debug("Start refreshdata()")
        ' Both branches run the same fetch with naviselcted raised only around it; the conditions
        ' decide only whether a fetch happens.
        If Not selectedItem Is Nothing And Not selectedItem = 0 Then
            naviselcted = True
            SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
            naviselcted = False
        ElseIf selectedItem <= 0 Then
            naviselcted = True
            SchedulerStorage1_FetchAppointmentsExtracted(viewsUnlocked)
            naviselcted = False
        End If
        recht = HoleBerechtigung()
        HoleMitarbeitergruppen()

        HoleMitarbeiter()
        LabelsEintragen()
        StatusEintragen()
        AktionenEintragen()
        HoleAnzahlderAnfragen()
        rechteAktualisieren(recht)

        ZeitInfoSchreiben2(boolStichtag)
        ' Control and storage of each scheduler are both refreshed, then the control is redrawn,
        ' for the main view and the leave view alike.
        SchedulerControl1.RefreshData()

        SchedulerStorage1.RefreshData()
        SchedulerControl1.Refresh()

        SchedulerControl2.RefreshData()
        SchedulerStorage2.RefreshData()
        SchedulerControl2.Refresh()
        log.Debug("Ende refreshdata()")
    End Sub

#End Region
#Region "Benutzergruppe anpassen"

    ''' <summary>
    ''' After the user-group dialog, permission and the group, employee, label and status lists are
    ''' reloaded. Unlike refreshdata, appointments are not refetched and rechteAktualisieren is not
    ''' called.
    ''' </summary>
    Private Sub btnConfigBenutzergruppen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnConfigBenutzergruppen.ItemClick
        log.Debug("Start btnConfigBenutzergruppen_ItemClick()")
        Using fenster As New Benutzergruppen
            fenster.ShowDialog()
        End Using

        recht = HoleBerechtigung()

        HoleMitarbeitergruppen()
        HoleMitarbeiter()
        LabelsEintragen()
        StatusEintragen()
        log.Debug("Ende btnConfigBenutzergruppen_ItemClick()")
    End Sub

#End Region
#Region "Anpassen der Berechtigungen"

    ''' <summary>
    ''' Sets ribbon items by permission level. 0 enables every configuration button and shows
    ''' BarButtonItem51 and BarButtonItem53. 1 keeps btnConfigMitarbeiter and BarButtonItem12
    ''' enabled. 2 keeps only btnConfigMitarbeiter. Items a case does not set keep their earlier
    ''' state; case 0, for example, leaves BarButtonItem12 and BarButtonItem30 untouched. Unknown
    ''' IDs only log a warning.
    ''' </summary>
    Private Sub rechteAktualisieren(rechteID As Integer)
        log.Debug("Start rechteAktualisieren()")
        Select Case rechteID
            Case 0
                btnConfigBenutzergruppen.Enabled = True
                btnConfigMitarbeiter.Enabled = True
                btnConfigStatus.Enabled = True
                BarButtonItem25.Enabled = True
                btnConfigDB.Enabled = True
                BarButtonItem50.Enabled = True
                ' The resource management group changes visibility only when the dongle check
                ' passes; otherwise it keeps its current state.
                If CodemeterHelper.isSYRINEXDongle Then
                    lcgMainRessourcenVerwaltung.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If

                BarButtonItem51.Visibility = BarItemVisibility.Always
                BarButtonItem53.Visibility = BarItemVisibility.Always
            Case 1
                btnConfigMitarbeiter.Enabled = True
                btnConfigBenutzergruppen.Enabled = False
                btnConfigStatus.Enabled = False
                BarButtonItem25.Enabled = False
                btnConfigDB.Enabled = False
                BarButtonItem12.Enabled = True
                BarButtonItem50.Enabled = False
                BarButtonItem30.Enabled = False
                If CodemeterHelper.isSYRINEXDongle Then
                    lcgMainRessourcenVerwaltung.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If
                BarButtonItem51.Visibility = BarItemVisibility.Never
                BarButtonItem53.Visibility = BarItemVisibility.Never
            Case 2
                btnConfigBenutzergruppen.Enabled = False
                btnConfigMitarbeiter.Enabled = True
                btnConfigStatus.Enabled = False
                BarButtonItem12.Enabled = False
                BarButtonItem25.Enabled = False
                BarButtonItem50.Enabled = False
                BarButtonItem30.Enabled = False
                btnConfigDB.Enabled = False
                If CodemeterHelper.isSYRINEXDongle Then
                    lcgMainRessourcenVerwaltung.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If
                BarButtonItem51.Visibility = BarItemVisibility.Never
                BarButtonItem53.Visibility = BarItemVisibility.Never
            Case Else
                log.Warn("Keine gültige Rechte-ID")
        End Select
        log.Debug("Ende rechteAktualisieren()")
    End Sub
#End Region

    ''' <summary>
    ''' The leave scheduler shows only the subject, which fillDataUrlaubScheduler builds from status
    ''' text and employee name.
    ''' </summary>
    Private Sub schedulerControl2_InitAppointmentDisplayText(sender As Object, e As AppointmentDisplayTextEventArgs) Handles SchedulerControl2.InitAppointmentDisplayText
        e.Text = e.Appointment.Subject
    End Sub

    ''' <summary>
    ''' Rebuilds SchedulerControl2 from the query's rows. It expects the columns selected in
    ''' HoleAnzahlderAnfragen: ID, Datum, Datum_End, notiz, Name, Status, sichtbar, grund,
    ''' benutzerid and gruppe. Appointments are collected in a list and added with one AddRange. If
    ''' assigning an id or an ArgumentException fails, the method returns before AddRange, so the
    ''' scheduler stays empty after the Clear.
    ''' </summary>
    Private Sub fillDataUrlaubScheduler(query As String, ParamArray parameter As SqlParameter())
        log.Debug("Start fillDataUrlaubScheduler()")
        Dim dt As DataTable = sql.SqlDt(query, constring, dbart, parameter)

        ' The storage is refilled on every call, so changed rows show even when their count stays.
            SchedulerControl2.Storage.Appointments.Clear()
            If dt.Rows.Count > 0 Then
                Dim applist As List(Of Appointment) = New List(Of Appointment)
                Dim countApp As Integer = 0
                For Each dr As DataRow In dt.Rows
                    Try

                        ' Placeholder times and subject are overwritten below from the row.
                        Dim apt As Appointment = SchedulerControl2.Storage. _
                            CreateAppointment(AppointmentType.Normal, DateTime.Now, DateTime.Now.AddDays(1), "Test appointment")
                        With apt
                            Try
                                ' The stempel ID becomes the appointment id, so each appointment
                                ' maps to exactly one stamp row.
                                SchedulerStorage2.SetAppointmentId(apt, dr.Item("ID"))
                            Catch ex As Exception
                                log.Error(ex.Message, ex)
                                Exit Sub
                            End Try

                            .Start = CDate(dr.Item("Datum"))
                            If Not IsDBNull(dr.Item("notiz")) Then
                                .Description = CStr(dr.Item("notiz"))
                            End If

                            ' A missing end shows the entry as running until now. A row whose
                            ' start lies after its end is skipped entirely.
                            If Not IsDBNull(dr.Item("Datum_End")) Then
                                If CDate(dr.Item("Datum")) > CDate(dr.Item("Datum_End")) Then
                                    Continue For
                                ElseIf Not IsDBNull(dr.Item("Datum_End")) Then
                                    .End = dr.Item("Datum_End")
                                Else
                                    .End = Now
                                End If
                            Else
                                .End = Now
                            End If

                            'Status Text
                            .Subject = String.Format("  -  ({1:HH:mm:ss} Std.)  |  {0} ", dr.Item("Name"), New Date((.End - .Start).Ticks))
                            ' For example, Status "X" and Name "Y" give the subject "X - Y".
                            .Subject = String.Format("{0} - {1}", dr.Item("Status"), dr.Item("Name"))
                            ' Location carries the sichtbar value as text.
                            .Location = String.Format("{0}", dr.Item("sichtbar"))

                            ' A null or negative grund falls back to status key 0, so every
                            ' appointment gets a non-negative key.
                            If IsDBNull(dr.Item("grund")) Then
                                .StatusKey = 0
                            Else
                                If dr.Item("grund") < 0 Then
                                    .StatusKey = 0
                                Else
                                    .StatusKey = dr.Item("grund")
                                End If
                            End If

                            ' Each employee needs a resource in this storage. CheckResEintrag adds
                            ' it only on the first row for that benutzerid, so repeated rows of
                            ' one employee do not create duplicates.
                            .ResourceId = dr.Item("benutzerid")
                            If Not CheckResEintrag(dr.Item("benutzerid")) Then
                                SchedulerControl2.Storage.Resources.Add(SchedulerStorage1.CreateResource(dr.Item("benutzerid"), CStr(dr.Item("name"))))
                            End If

                            ' gruppe becomes the label key; a null gruppe leaves the label unset.
                            If Not IsDBNull(dr.Item("gruppe")) Then
                                .LabelKey = dr.Item("gruppe")
                            Else
                                .LabelKey = Nothing
                            End If
                        End With
                        applist.Add(apt)
                        countApp += 1

                    Catch ex As ArgumentException
                        log.Error(ex.Message, ex)
                        Exit Sub
                    End Try
                Next
                SchedulerControl2.Storage.Appointments.AddRange(applist.ToArray())
            End If
        log.Debug("Ende fillDataUrlaubScheduler()")
    End Sub

    Private Sub GridView3_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridView3.RowStyle
        log.Debug("Start GridView3_RowStyle()")
        ' RowHandle >= 0 limits the colour to data rows; group rows and other special rows have
        ' negative handles.
        If e.RowHandle >= 0 Then
            e.Appearance.BackColor = Color.LightCoral
        End If
        log.Debug("Ende GridView3_RowStyle()")
    End Sub

    Private Sub GridView1_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridView1.RowStyle
        log.Debug("Start GridView1_RowStyle()")
        ' Same data-row check as above, with a different colour for this grid.
        If e.RowHandle >= 0 Then
            e.Appearance.BackColor = Color.LightGoldenrodYellow
        End If
        log.Debug("Ende GridView1_RowStyle()")
    End Sub

    Private Sub GridView2_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridView2.RowStyle
        log.Debug("Start GridView2_RowStyle()")
        ' Same data-row check as above, with a different colour for this grid.
        If e.RowHandle >= 0 Then
            e.Appearance.BackColor = Color.LightGreen
        End If
        log.Debug("Ende GridView2_RowStyle()")
    End Sub

    ''' <summary>
    ''' Loads requests into three grids and the leave scheduler. Dauer counts an entry under 8 hours
    ''' as 0.5 days and any other entry as 1 day.
    ''' </summary>
    Public Sub HoleAnzahlderAnfragen()
        log.Debug("Start HoleAnzahlderAnfragen()")
        ' Requests are entries whose reason needs confirmation. Right 2 sees only its own, right 1
        ' those of its group, admins all of them.
        Dim abfrage As String = "SELECT s.ID, s.BenutzerID, s.Datum, s.Datum_End, s.Datum AS Start, s.Datum_End AS Ende, CASE WHEN DATEDIFF(HOUR, s.Datum, s.Datum_End) < 8 THEN 0.5 ELSE 1 END AS Dauer, s.notiz, s.verkettung, s.sichtbar, s.grund, m.gruppe, m.Vorname + ' ' + m.Nachname AS Name, g.Bezeichnung AS Status FROM stempel s JOIN Mitarbeiter m ON m.BenutzerID = s.BenutzerID JOIN grund g ON g.ID = s.Grund WHERE g.bestaetigung = 1 AND (@recht = 0 OR (@recht = 1 AND m.gruppe = @gruppe) OR s.BenutzerID = @id)"
        ' A lambda builds a fresh parameter array on every call, because one SqlParameter object
        ' cannot belong to two commands' parameter collections at once.
        Dim parameter = Function() New SqlParameter() {New SqlParameter("@recht", recht), New SqlParameter("@gruppe", HoleEigeneGruppe(angemeldeterBenutzer)), New SqlParameter("@id", angemeldeterBenutzer)}
        Dim gitter() As GridControl = {GridControl1, GridControl2, GridControl3}
        ' Status 0 pending, 1 approved, 2 rejected; a chain of days becomes one row.
        For status As Integer = 0 To 2
            ' The status filter is appended before ORDER BY, and the array index equals the
            ' status: status 1, for example, fills GridControl2.
            Dim dt As DataTable = sql.SqlDt(abfrage & " AND s.Status = @status ORDER BY s.Datum;", constring, dbart, parameter().Concat({New SqlParameter("@status", status)}).ToArray())
            gitter(status).DataSource = GetDtUrlaub(New List(Of String), dt)
        Next
        ' The header shows the number of rows in GridView1.
        lcgAusstehendeAntraege.Text = $"ausstehende Anträge ({GridView1.RowCount})"
        ' The scheduler gets the query without a status filter, so it shows pending, approved and
        ' rejected entries together.
        fillDataUrlaubScheduler(abfrage & ";", parameter())
        ' The menu is built only on the first call; without this check every refreshdata would add
        ' the items again. There is one item per ButtonArt value, labelled with its enum name, and
        ' each calls AnfrageBearbeiten with that value.
        If GridControl1.ContextMenuStrip Is Nothing Then
            GridControl1.ContextMenuStrip = New ContextMenuStrip()
            For Each art As ButtonArt In [Enum].GetValues(GetType(ButtonArt))
                GridControl1.ContextMenuStrip.Items.Add(art.ToString(), Nothing, Sub() AnfrageBearbeiten(art))
            Next
        End If
        log.Debug("Ende HoleAnzahlderAnfragen()")
    End Sub

    ''' <summary>
    ''' Applies a context-menu action to the focused request. Status = 0 in the condition limits
    ''' every change to rows of the chain that are still pending.
    ''' </summary>
    Private Sub AnfrageBearbeiten(art As ButtonArt)
        log.Debug("Start AnfrageBearbeiten()")
        ' Without a focused data row there is nothing to act on.
        If GridView1.FocusedRowHandle < 0 Then Exit Sub
        ' The whole chain of the focused pending request is handled at once.
        Dim bedingung As String = " WHERE Status = 0 AND (ID = @id OR verkettung = (SELECT verkettung FROM stempel WHERE ID = @id));"
        Dim stempelID As New SqlParameter("@id", CInt(GridView1.GetFocusedRowCellValue("id")))
        ' Withdrawal deletes the chain and is allowed only to the user who made the request,
        ' whatever their recht.
        If art = ButtonArt.Zurückziehen Then
            If CInt(GridView1.GetFocusedRowCellValue("BenutzerID")) <> angemeldeterBenutzer Then
                XtraMessageBox.Show("Nur der Antragsteller kann den Antrag zurückziehen.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            sql.SqlSET("DELETE FROM stempel" & bedingung, constring, dbart, stempelID)
        ElseIf recht = 2 Then
            XtraMessageBox.Show("Die Funktion wurde von der Administration deaktiviert.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            ' Bestätigen gives bestaetigt 1, so Status 1 and sichtbar 1. Every other action gives
            ' Status 2 and sichtbar 0.
            Dim bestaetigt As Integer = If(art = ButtonArt.Bestätigen, 1, 0)
            sql.SqlSET("UPDATE stempel SET Status = @status, sichtbar = @sichtbar" & bedingung, constring, dbart, New SqlParameter("@status", If(bestaetigt = 1, 1, 2)), New SqlParameter("@sichtbar", bestaetigt), stempelID)
        End If
        refreshdata()
        log.Debug("Ende AnfrageBearbeiten()")
    End Sub

    ''' <summary>
    ''' Searches the leave storage's resources one by one. Equals on boxed ids also compares types,
    ''' so an Integer id and a Long id with the same number do not match.
    ''' </summary>
    Private Function CheckResEintrag(benutzerid As Object) As Boolean
        For Each res As Resource In SchedulerControl2.Storage.Resources.Items
            If res.Id.Equals(benutzerid) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Writes the summary for selectedItem between the dates of DateEdit1 and DateEdit2 and exits
    ''' early when any of these is empty. For example, 42:30 hours worked against a 40:00 target
    ''' with 3 hours of compensation gives a balance of -0:30. Holiday figures cover the calendar
    ''' year of the start date.
    ''' </summary>
    Public Sub ZeitInfoSchreiben2(boolStichtag As Boolean)
        log.Debug("Start ZeitInfoSchreiben2()")
        If selectedItem Is Nothing OrElse DateEdit1.EditValue Is Nothing OrElse DateEdit2.EditValue Is Nothing Then Exit Sub
        Dim benutzer As Integer = CInt(selectedItem)
        Dim von As Date = DateEdit1.DateTime.Date
        Dim bis As Date = DateEdit2.DateTime.Date
        ' GetWorkingTime and GetTargetTime return tick counts, which become TimeSpans here.
        Dim ist As New TimeSpan(GetWorkingTime(von, bis, selectedItem, boolStichtag))
        Dim soll As New TimeSpan(GetTargetTime(von, bis, boolStichtag))
        ' Compensation bookings (hours) reduce the balance, as in the working-time overview.
        Dim gegenbuchung As Integer = GetGegenbuchungen(benutzer, von, bis).Sum(Function(g) g.dauer)
        ' Compensation is summed as whole hours and subtracted after the target, so it lowers the
        ' balance.
        Dim saldo As TimeSpan = ist - soll - TimeSpan.FromHours(gegenbuchung)
        Dim anspruch As Double = GetTotalHolidaysThisYear(benutzer)
        Dim genommen As Double = CDbl(GetClaimedHolidayAmount(benutzer, New Date(von.Year, 1, 1).ToString(), New Date(von.Year, 12, 31).ToString()))
        Dim vorjahr As Double = CDbl(GetResturlaubVorjahr(selectedItem))
        Dim stichtag As Date? = GetStichtag()
        ' Hours come from Math.Floor(TotalHours), not from Hours, so totals over 24 hours do not
        ' wrap into days; 50 hours and 15 minutes print as 50:15. Remaining leave is claim plus
        ' last year's rest minus leave taken, for example 30 + 4 - 12.5 = 21.5 days.
        Dim zeilen As New List(Of String) From {
            $"Istzeit: {Math.Floor(ist.TotalHours)}:{ist.Minutes:00} Std.",
            $"Sollzeit: {Math.Floor(soll.TotalHours)}:{soll.Minutes:00} Std.",
            $"Gegenbuchungen: {gegenbuchung} Std.",
            $"Saldo: {If(saldo.Ticks < 0, "-", "")}{Math.Floor(saldo.Duration.TotalHours)}:{saldo.Duration.Minutes:00} Std.",
            $"Urlaubsanspruch {von.Year}: {anspruch} Tage",
            $"Urlaub genommen: {genommen} Tage",
            $"Resturlaub: {anspruch + vorjahr - genommen} Tage",
            $"Resturlaub Vorjahr: {vorjahr} Tage"}
        ' The cut-off date line appears only when GetStichtag returns a value.
        If stichtag.HasValue Then zeilen.Add($"Stichtag: {stichtag:dd.MM.yyyy}")
        ' The group is cleared first so repeated calls replace the labels instead of stacking
        ' them.
        lcgAuswertung.Clear()
        For Each zeile In zeilen
            lcgAuswertung.AddItem(New DevExpress.XtraLayout.SimpleLabelItem() With {.Text = zeile})
        Next
        log.Debug("Ende ZeitInfoSchreiben2()")
    End Sub

    ''' <summary>
    ''' Both date edits share this handler, and a change to either rewrites the summary.
    ''' </summary>
    Private Sub DateEdit_EditValueChanged(sender As Object, e As EventArgs) Handles DateEdit1.EditValueChanged, DateEdit2.EditValueChanged
        log.Debug("Start DateEdit_EditValueChanged()")
        ZeitInfoSchreiben2(boolStichtag)
        log.Debug("Ende DateEdit_EditValueChanged()")
    End Sub

#Region "Menüpunkte"
    ''' <summary>
    ''' After the status dialog closes, a full reload follows so changed statuses reach labels,
    ''' grids and schedulers. The other dialogs below trigger no reload.
    ''' </summary>
    Private Sub BarButtonItem12_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem12.ItemClick
        log.Debug("Start BarButtonItem12_ItemClick()")
        Using frm As New Status
            frm.ShowDialog()
        End Using
        refreshdata()
        log.Debug("Ende BarButtonItem12_ItemClick()")
    End Sub

    Private Sub BarButtonItem19_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem19.ItemClick
        log.Debug("Start BarButtonItem19_ItemClick()")
        Using frm As New Tasks
            frm.ShowDialog()
        End Using
        log.Debug("Ende BarButtonItem19_ItemClick()")
    End Sub

    Private Sub BarButtonItem20_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem20.ItemClick
        log.Debug("Start BarButtonItem20_ItemClick()")
        Using frm As New Meine_Macros
            frm.ShowDialog()
        End Using
        log.Debug("Ende BarButtonItem20_ItemClick()")
    End Sub

    Private Sub BarButtonItem24_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem24.ItemClick
        log.Debug("Start BarButtonItem24_ItemClick()")
        Using frm As New Info
            frm.ShowDialog()
        End Using
        log.Debug("Ende BarButtonItem24_ItemClick()")
    End Sub

    Private Sub BarButtonItem25_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem25.ItemClick
        log.Debug("Start BarButtonItem25_ItemClick()")
        Using frm As New Einführung
            frm.ShowDialog()
        End Using
        log.Debug("Ende BarButtonItem25_ItemClick()")
    End Sub

    Private Sub BarButtonItem51_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem51.ItemClick
        log.Debug("Start BarButtonItem51_ItemClick()")
        Using frm As New Überstundenausgleich
            frm.ShowDialog()
        End Using
        log.Debug("Ende BarButtonItem51_ItemClick()")
    End Sub

    ''' <summary>
    ''' Shows the dashboard and its date group, then evaluates the range for selectedItem or, when
    ''' that is Nothing, for aktiverBenutzer as text.
    ''' </summary>
    Private Sub BtnViewDiagrammAnsicht_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BtnViewDiagrammAnsicht.ItemClick
        log.Debug("Start BtnViewDiagrammAnsicht_ItemClick()")
        lcgMainDashboardViewer.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        lcgDatumGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        AuswertungAnpassen(DatumDashboardVon.DateTime, DatumDashboardBis.DateTime, If(selectedItem, CStr(aktiverBenutzer)))
        log.Debug("Ende BtnViewDiagrammAnsicht_ItemClick()")
    End Sub

    ''' <summary>
    ''' Recomputes only while the dashboard is visible, so date changes in the hidden dashboard cost
    ''' no query.
    ''' </summary>
    Private Sub DatumDashboard_EditValueChanged(sender As Object, e As EventArgs) Handles DatumDashboardVon.EditValueChanged, DatumDashboardBis.EditValueChanged
        log.Debug("Start DatumDashboard_EditValueChanged()")
        If lcgMainDashboardViewer.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then AuswertungAnpassen(DatumDashboardVon.DateTime, DatumDashboardBis.DateTime, If(selectedItem, CStr(aktiverBenutzer)))
        log.Debug("Ende DatumDashboard_EditValueChanged()")
    End Sub
#End Region

    ''' <summary>
    ''' Loads the employee resources for SchedulerStorage1 and binds them. In VB a string = Nothing
    ''' is true for Nothing and for "". A non-empty benutzer other than "0" that parses as a Long
    ''' loads just that active employee; one that does not parse leaves dt an empty table. An empty
    ''' benutzer or "0" loads every active employee with BenutzerID above 0.
    ''' </summary>
    Private Sub ResourceMapping(benutzer As String, gruppe As String)
        Dim ds As New DataSet()
        Dim bs As New BindingSource
        Dim dt As New DataTable

        If Not benutzer = Nothing And Not benutzer = "0" Then

            Dim benutzerId As Long
            If Long.TryParse(benutzer, benutzerId) Then
                dt = sql.SqlDt(String.Format("SELECT m.benutzerid, m.Vorname + ' ' +  m.Nachname as mitarbeitername,Farbe FROM mitarbeiter m LEFT JOIN Benutzergruppen gr ON gr.gruppenid = m.gruppe WHERE m.Aktiv = 1 and m.BenutzerID > 0 and m.Benutzerid = {0};", benutzerId), constring, dbart)
            End If

        Else
            If Not gruppe = Nothing Then

                dt = sql.SqlDt("SELECT m.benutzerid, m.Vorname + ' ' +  m.Nachname as mitarbeitername,Farbe FROM mitarbeiter m LEFT JOIN Benutzergruppen gr ON gr.gruppenid = m.gruppe WHERE m.Aktiv = 1 and m.BenutzerID > 0;", constring, dbart)
            Else
                If benutzer = "0" Then
                    dt = sql.SqlDt("SELECT m.benutzerid, m.Vorname + ' ' +  m.Nachname as mitarbeitername,Farbe FROM mitarbeiter m LEFT JOIN Benutzergruppen gr ON gr.gruppenid = m.gruppe WHERE m.Aktiv = 1 and m.BenutzerID > 0;", constring, dbart)
                Else

                    If benutzer = Nothing Then

                        dt = sql.SqlDt("SELECT m.benutzerid, m.Vorname + ' ' +  m.Nachname as mitarbeitername,Farbe FROM mitarbeiter m LEFT JOIN Benutzergruppen gr ON gr.gruppenid = m.gruppe WHERE m.Aktiv = 1 and m.BenutzerID > 0;", constring, dbart)
                    Else
                        Select Case recht
                            Case 0
                                dt = sql.SqlDt(String.Format("SELECT m.benutzerid, m.Vorname + ' ' +  m.Nachname as mitarbeitername,Farbe FROM mitarbeiter m LEFT JOIN Benutzergruppen gr ON gr.gruppenid = m.gruppe WHERE m.Aktiv = 1 and m.BenutzerID > 0 and m.Benutzerid = {0};", aktiverBenutzer), constring, dbart)
                            Case 1
                                dt = sql.SqlDt(String.Format("SELECT m.benutzerid, m.Vorname + ' ' +  m.Nachname as mitarbeitername,Farbe FROM mitarbeiter m LEFT JOIN Benutzergruppen gr ON gr.gruppenid = m.gruppe WHERE m.Aktiv = 1 and m.BenutzerID > 0 and m.Benutzerid = {0};", aktiverBenutzer), constring, dbart)
                            Case 2
                                dt = sql.SqlDt(String.Format("SELECT m.benutzerid, m.Vorname + ' ' +  m.Nachname as mitarbeitername,Farbe FROM mitarbeiter m LEFT JOIN Benutzergruppen gr ON gr.gruppenid = m.gruppe WHERE m.Aktiv = 1 and m.BenutzerID > 0 and m.Benutzerid = {0};", aktiverBenutzer), constring, dbart)
                        End Select
                    End If

                End If
            End If
        End If

        ' Resource id, caption and colour map to the query's columns, and Farbe is turned into a
        ' Color by ColorConverter.
        SchedulerStorage1.Resources.Mappings.Id = "benutzerid"
        SchedulerStorage1.Resources.Mappings.Caption = "mitarbeitername"
        SchedulerStorage1.Resources.Mappings.Color = "Farbe"
        SchedulerStorage1.Resources.Mappings.ColorConversionBehavior = DevExpress.XtraScheduler.MappingConversionBehavior.None
        SchedulerStorage1.Resources.Mappings.ColorConverter = New ColorConverter

        ' DataMember "Table1" must match the table's name in ds. A table with an empty name gets
        ' "Table1" when it is added to an empty DataSet.
        ds.Tables.Add(dt)
        bs.DataSource = ds
        bs.DataMember = "Table1"
        SchedulerStorage1.Resources.DataSource = bs
    End Sub
End Class
