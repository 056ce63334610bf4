' Helpers for the time-tracking form that read and change the clock entries in stempel, where
' Datum is the start, Datum_End the end (NULL while an entry is open) and Grund points to grund
' for absence reasons. Most methods build a SQL string by interpolation, run it through SqlDt or
' SqlSET with the shared constring and dbart, and turn the first row into a value, falling back to
' a fixed default when no row or a NULL comes back. AuswertungAnpassen rewrites the SQL inside a
' dashboard XML file and reloads DashboardViewer2. DeleteApt links the scheduler's delete event to
' the database and ends by calling refreshdata.
Imports DevExpress.XtraScheduler
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Xml

Partial Public Class Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' Zeigt den ausgewählten Beratungsgrund an

#Region "Funktionen"

    ''' <summary>
    ''' Returns one row per reason within the inclusive day range from startDate to enddate, or
    ''' Nothing when the query yields no table or no rows. Only visible entries whose start is not
    ''' after their end are counted; an open entry is measured up to the current server time.
    ''' </summary>
    Public Function GetArbeitsZeitDetails(benutzerid As Integer, startDate As DateTime, enddate As DateTime) As DataTable
        log.Debug("Start GetArbeitsZeitDetails()")
        Dim zwspeicher As DataTable
        ' For Urlaub, Feiertag and Krank, each entry counts as one day when DATEDIFF in hours is
        ' exactly 8, and as half a day below 8. For example, 08:00–16:00 adds 1 and 08:00–12:00
        ' adds 0.5. An entry over 8 hours gives NULL, which SUM skips. Arbeitsstunden is a sum of
        ' seconds, not hours. Entries without a reason are grouped under 'Ein-/ Ausgestempelt' and
        ' get a NULL Arbeitstage; SQL Server sorts NULLs first in ascending order.
        Dim messages As DataTable = SqlDt(String.Format("SELECT CASE (g.Bezeichnung) WHEN 'Urlaub' THEN SUM(CASE WHEN DATEDIFF(HOUR,s.Datum, s.Datum_End) = 8 THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END)" &
                                              "WHEN 'Feiertag' THEN SUM(CASE WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) = 8 THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END)" &
                                              " WHEN 'Krank' THEN SUM(CASE WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) = 8 THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END) END as Arbeitstage," &
                                              " SUM(DATEDIFF(SECOND,s.Datum,ISNULL(s.Datum_End,GETDATE()))) AS Arbeitsstunden," &
                                              " ISNULL(g.Bezeichnung,'Ein-/ Ausgestempelt') AS grund" &
                                              " FROM stempel s" &
                                              " LEFT OUTER JOIN grund g ON (g.ID = s.Grund)" &
                                              " WHERE s.BenutzerID = {0} AND s.Datum BETWEEN '{1} 00:00:00' AND '{2} 23:59:59' AND s.sichtbar = 1 AND s.datum <= ISNULL(s.Datum_End,GETDATE()) GROUP BY g.Bezeichnung" &
                                              " ORDER BY Arbeitstage ASC;", benutzerid, startDate.ToString("yyyyMMdd"), enddate.ToString("yyyyMMdd"), New TimeSpan(GetTargetTime(startDate, enddate, True)).Hours), constring, dbart)
        ' The table is handed back only when it holds at least one row; every other path stores
        ' Nothing.
        If messages IsNot Nothing AndAlso messages.Rows.Count > 0 Then
            If Not DBNull.Value.Equals(messages.Rows(0)) Then
                If messages.Rows.Count > 0 Then
                    log.Debug("Rückgabewert: Datatable")
                    log.Debug("Ende GetArbeitsZeitDetails()")
                    zwspeicher = messages
                Else
                    log.Debug("Rückgabewert: Nothing")
                    log.Debug("Ende GetArbeitsZeitDetails()")
                    zwspeicher = Nothing
                End If
            Else
                log.Debug("Rückgabewert: Nothing")
                log.Debug("Ende GetArbeitsZeitDetails()")
                zwspeicher = Nothing
            End If
        Else
            log.Debug("Rückgabewert: Nothing")
            log.Debug("Ende GetArbeitsZeitDetails()")
            zwspeicher = Nothing
        End If

        Return zwspeicher
    End Function

    ''' <summary>
    ''' Looks up the ID of the active reason named 'Feiertag' and returns 0 when there is no such
    ''' row or the ID is NULL. If several rows match, the first row returned is used.
    ''' </summary>
    Private Function GetIdOfFeiertage() As Integer
        log.Debug("Start GetIdOfFeiertage()")

        Dim zwspeicher As Integer
        Dim messages As DataTable = SqlDt($"SELECT ID FROM grund WHERE Bezeichnung = 'Feiertag' AND Aktiv = 1;", constring, dbart)

        If messages.Rows.Count > 0 Then
            If Not IsDBNull(messages.Rows(0).Item(0)) Then
                log.Debug($"Rückgabewert:{messages.Rows(0).Item(0)}")
                log.Debug("Ende GetIdOfFeiertage()")
                zwspeicher = messages.Rows(0).Item(0)
            Else
                log.Debug("Rückgabewert:Nothing")
                log.Debug("Ende GetIdOfFeiertage()")
                zwspeicher = 0
            End If
        Else
            log.Debug("Rückgabewert:Nothing")
            log.Debug("Ende GetIdOfFeiertage()")
            zwspeicher = 0
        End If

        Return zwspeicher
    End Function

    ' Frage welche Rechte der Benutzer hat
    Public Function HoleBerechtigung() As Integer
        log.Debug("Start HoleBerechtigung()")
        Dim zwspeicher As Integer
        ' Reads the rechte value of the user in aktiverBenutzer. When there is no row or the value
        ' is NULL, the method returns 2.
        Dim messages As DataTable = SqlDt($"SELECT rechte FROM Mitarbeiter WHERE BenutzerID = {aktiverBenutzer}", constring, dbart)

        If messages.Rows.Count > 0 Then
            If Not IsDBNull(messages.Rows(0).Item("rechte")) Then
                log.Debug($"Rückgabewert:{messages.Rows(0).Item("rechte")}")
                log.Debug("Ende HoleBerechtigung()")
                zwspeicher = messages.Rows(0).Item("rechte")
            Else
                log.Debug($"Rückgabewert:{2}")
                log.Debug("Ende HoleBerechtigung()")
                zwspeicher = 2
            End If
        Else
            log.Debug($"Rückgabewert:{2}")
            log.Debug("Ende HoleBerechtigung()")
            zwspeicher = 2
        End If
        Return zwspeicher
    End Function
    ' Checkt, ob der aktuelle Termin einen Endzeitpunkt hat oder nicht
    Public Function CheckAppointmentClosed(ID As Integer) As Boolean
        log.Debug($"Start CheckAppointmentClosed({ID})")
        Try
            ' Returns True when the entry has an end time, and also when no entry with this ID
            ' exists. It returns False only for an existing entry whose Datum_End is NULL. After
            ' an exception is logged, the function reaches its end without a Return, so the caller
            ' gets False.
            Dim messages As DataTable = SqlDt($"SELECT Datum_End FROM stempel WHERE ID = {ID};", constring, dbart)
            If messages.Rows.Count > 0 Then
                If IsDBNull(messages.Rows(0).Item("Datum_End")) Then
                    log.Debug("Rückgabewert:False")
                    log.Debug("Ende CheckAppointmentClosed({ID})")
                    Return False
                Else
                    log.Debug("Rückgabewert:True")
                    log.Debug("Ende CheckAppointmentClosed({ID})")
                    Return True
                End If
            Else
                log.Debug("Rückgabewert:True")
                log.Debug($"Ende CheckAppointmentClosed({ID})")
                Return True
            End If
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Function
    'Passt die Stempelauswertung so an, dass es der eingegebenen Rahmenbedingung entspricht
    Public Sub AuswertungAnpassen(startdatum As Date, enddatum As Date, BenutzerID As String)
        log.Debug("Start AuswertungAnpassen()")
        ' Reads the dashboard definition stored next to the executable and changes the Sql
        ' attribute of its DataProvider elements. At least two such attributes must exist. The
        ' first attribute receives all matching entries, and the second receives only entries with
        ' no reason (grund NULL or 0).
        Dim xmlDoc = New XmlDocument()
        xmlDoc.Load(Path.Combine(Application.StartupPath, "einfache Stempelauswertung.xml"))
        Dim elemList As XmlNodeList = xmlDoc.SelectNodes("//DataProvider/@Sql")
        ' Dates are written with the invariant culture in yyyyMMdd form, so the SQL literal does
        ' not depend on the user's regional settings.
        Dim startdatumText As String = startdatum.ToString("yyyyMMdd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Dim enddatumText As String = enddatum.ToString("yyyyMMdd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        ' When selectedItem is not 0, the queries are limited to one user. Otherwise they cover
        ' every user.
        If selectedItem <> 0 Then
            ' Parsing and reformatting forces BenutzerID to be a plain integer before it goes into
            ' the SQL text. A non-numeric value throws a FormatException here.
            BenutzerID = Integer.Parse(BenutzerID, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            ' Both date-order branches write the same statements. When startdatum lies after
            ' enddatum, the BETWEEN range is empty.
            If startdatum >= enddatum Then
                ' Rows with status 2 are left out, as are hidden rows and rows whose start is not
                ' before their end. An open entry shows GETDATE() as Datum_End, but its Zeitspanne
                ' stays NULL because that column uses the raw Datum_End. The upper bound is one
                ' day after enddatum minus one millisecond.
                elemList(0).Value = $"SELECT stempel.Datum AS Datum, stempel.Grund AS Grund, stempel.geaendert AS geaendert,stempel.Notiz AS Notiz, ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End, mitarbeiter.Vorname AS mitarbeiter_Vorname, mitarbeiter.Nachname AS mitarbeiter_Nachname, mitarbeiter.Aktiv AS Aktiv,stempel.Datum_End - stempel.Datum AS Zeitspanne,ISNULL(grund.Bezeichnung,'Ein-/Ausgestempelt') AS Bezeichnung FROM dbo.stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND stempel.BenutzerID ={BenutzerID} AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.Datum BETWEEN '{startdatumText}' AND DATEADD(millisecond,-1,DATEADD(day,1,'{enddatumText}'))"
                elemList(1).Value = $"SELECT stempel.Datum AS Datum, stempel.Grund AS Grund, stempel.geaendert AS geaendert,stempel.Notiz AS Notiz, ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End, mitarbeiter.Vorname AS mitarbeiter_Vorname, mitarbeiter.Nachname AS mitarbeiter_Nachname, mitarbeiter.Aktiv AS Aktiv,stempel.Datum_End - stempel.Datum AS Zeitspanne,ISNULL(grund.Bezeichnung,'Ein-/Ausgestempelt') AS Bezeichnung FROM stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND stempel.BenutzerID ={BenutzerID} AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.Datum BETWEEN '{startdatumText}' AND DATEADD(millisecond,-1,DATEADD(day,1,'{enddatumText}')) AND (stempel.grund IS NULL OR stempel.grund = 0)"
            ElseIf startdatum < enddatum Then
                elemList(0).Value = $"SELECT stempel.Datum AS Datum, stempel.Grund AS Grund, stempel.geaendert AS geaendert,stempel.Notiz AS Notiz, ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End, mitarbeiter.Vorname AS mitarbeiter_Vorname, mitarbeiter.Nachname AS mitarbeiter_Nachname, mitarbeiter.Aktiv AS Aktiv,stempel.Datum_End - stempel.Datum AS Zeitspanne,ISNULL(grund.Bezeichnung,'Ein-/Ausgestempelt') AS Bezeichnung FROM dbo.stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND stempel.BenutzerID ={BenutzerID} AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.Datum BETWEEN '{startdatumText}' AND DATEADD(millisecond,-1,DATEADD(day,1,'{enddatumText}'))"
                elemList(1).Value = $"SELECT stempel.Datum AS Datum, stempel.Grund AS Grund, stempel.geaendert AS geaendert,stempel.Notiz AS Notiz, ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End, mitarbeiter.Vorname AS mitarbeiter_Vorname, mitarbeiter.Nachname AS mitarbeiter_Nachname, mitarbeiter.Aktiv AS Aktiv,stempel.Datum_End - stempel.Datum AS Zeitspanne,ISNULL(grund.Bezeichnung,'Ein-/Ausgestempelt') AS Bezeichnung FROM stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND stempel.BenutzerID ={BenutzerID} AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.Datum BETWEEN '{startdatumText}' AND DATEADD(millisecond,-1,DATEADD(day,1,'{enddatumText}')) AND (stempel.grund IS NULL OR stempel.grund = 0)"
            End If
        Else
            elemList(0).Value = $"SELECT stempel.Datum AS Datum, stempel.Grund AS Grund, stempel.geaendert AS geaendert,stempel.Notiz AS Notiz, ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End, mitarbeiter.Vorname AS mitarbeiter_Vorname, mitarbeiter.Nachname AS mitarbeiter_Nachname, mitarbeiter.Aktiv AS Aktiv,stempel.Datum_End - stempel.Datum AS Zeitspanne,ISNULL(grund.Bezeichnung,'Ein-/Ausgestempelt') AS Bezeichnung FROM dbo.stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.grund) WHERE stempel.status != 2 AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.sichtbar = 1 AND stempel.Datum BETWEEN '{startdatumText}' AND DATEADD(MILLISECOND,-1,DATEADD(DAY,1,'{enddatumText}'))"
            elemList(1).Value = $"SELECT stempel.Datum AS Datum, stempel.Grund AS Grund, stempel.geaendert AS geaendert,stempel.Notiz AS Notiz, ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End, mitarbeiter.Vorname AS mitarbeiter_Vorname, mitarbeiter.Nachname AS mitarbeiter_Nachname, mitarbeiter.Aktiv AS Aktiv,stempel.Datum_End - stempel.Datum AS Zeitspanne,ISNULL(grund.Bezeichnung,'Ein-/Ausgestempelt') AS Bezeichnung FROM stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.Datum BETWEEN '{startdatumText}' AND DATEADD(MILLISECOND,-1,DATEADD(DAY,1,'{enddatumText}')) AND (stempel.grund IS NULL OR stempel.grund = 0)"
        End If
        ' The file must be saved before LoadDashboard, because the viewer reads the definition
        ' from disk, not from xmlDoc.
        xmlDoc.Save(Path.Combine(Application.StartupPath, "einfache Stempelauswertung.xml"))

        DashboardViewer2.LoadDashboard(Path.Combine(Application.StartupPath, "einfache Stempelauswertung.xml"))
        log.Debug("Ende AuswertungAnpassen()")
    End Sub
    ''' <summary>
    ''' Returns Nothing for a null array. After an exception is logged, the function ends without a
    ''' Return, which also yields Nothing. The MemoryStream is not closed, because GDI+ images built
    ''' by Image.FromStream need their stream to stay open for as long as the image is used.
    ''' </summary>
    Public Function BinaryToImage(b As Byte()) As Image
        Try
            log.Debug("Start BinaryToImage()")
            If b Is Nothing Then
                log.Warn("Rückgabewert:Nothing")
                log.Debug("Ende BinaryToImage()") : Return Nothing
            End If
            Dim ms As MemoryStream = New MemoryStream(b)
            log.Debug("Ende BinaryToImage()")
            Return Image.FromStream(ms)
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Finds the time profile assigned to the employee for the given day and returns its 'bis'
    ''' value. Return Nothing on a DateTime gives Date.MinValue, so callers must test for that value
    ''' rather than for Nothing.
    ''' </summary>
    Public Function HoleArbeitsende(tag As Date, benutzerid As Integer) As System.DateTime
        log.Debug("Start HoleArbeitsende()")
        Dim messages As DataTable = SqlDt($"SELECT p.bis as 'bis' FROM Zeitprofil_zuordnung z LEFT OUTER JOIN Zeitprofile p ON (p.ID = z.zeitprofilID) WHERE z.mitarbeiterID = {benutzerid} AND z.Datum = '{tag.ToString("yyyyMMdd")}';", constring, dbart)
        If messages.Rows.Count > 0 Then
            If Not String.IsNullOrEmpty(messages.Rows(0).Item("bis").ToString()) Then
                ' The value is copied through its Ticks into a new Date, which keeps whatever date
                ' part the stored value carries.
                Dim Uhrzeit As Long = CDate(messages.Rows(0).Item("bis")).Ticks
                log.Debug($"Rückgabewert:{New Date(Uhrzeit)}")
                log.Debug("Ende HoleArbeitsende()")
                Return New Date(Uhrzeit)
            Else
                log.Debug("Rückgabewert:Nothing")
                log.Debug("Ende HoleArbeitsende()")
                Return Nothing
            End If
        Else
            log.Debug("Rückgabewert:Nothing")
            log.Debug("Ende HoleArbeitsende()")
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Works like HoleArbeitsende but reads the profile's 'von' value. It also returns
    ''' Date.MinValue when there is no assignment for that day or the value is empty.
    ''' </summary>
    Private Function HoleArbeitsanfang(tag As Date, benutzerid As Integer) As System.DateTime
        log.Debug("Start HoleArbeitsanfang()")
        Dim messages As DataTable = SqlDt($"SELECT von FROM Zeitprofil_zuordnung z LEFT OUTER JOIN Zeitprofile p ON (p.ID = z.zeitprofilID) WHERE z.mitarbeiterID = {benutzerid} AND z.Datum = '{tag.ToString("yyyyMMdd")}';", constring, dbart)
        If messages.Rows.Count > 0 Then
            If Not String.IsNullOrEmpty(messages.Rows(0).Item("von").ToString()) Then
                Dim Uhrzeit As Long = CDate(messages.Rows(0).Item("von")).Ticks
                log.Debug($"Rückgabewert:{New Date(Uhrzeit)}")
                log.Debug("Ende HoleArbeitsanfang()")
                Return New Date(Uhrzeit)
            Else
                log.Debug("Rückgabewert:Nothing")
                log.Debug("Ende HoleArbeitsanfang()")
                Return Nothing
            End If
        Else
            log.Debug("Rückgabewert:Nothing")
            log.Debug("Ende HoleArbeitsanfang()")
            Return Nothing
        End If
    End Function

    Public Sub DeleteApt(e As PersistentObjectCancelEventArgs)
        log.Debug("Start DeleteApt()")
        ' Answering No sets e.Cancel so the scheduler keeps the appointment. Answering Yes leaves
        ' e.Cancel unset, so the scheduler's own deletion continues after the database rows are
        ' removed.
        Dim result As DialogResult = XtraMessageBox.Show("Sind Sie sicher, dass Sie den Termin löschen wollen ?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.No Then
            e.Cancel = True
        ElseIf result = DialogResult.Yes Then
            Dim subj As Appointment = CType(e.Object, Appointment)
            Dim apts As AppointmentBaseCollection = SchedulerControl1.SelectedAppointments
            Dim strappts As String = Nothing
            ' Builds a comma-separated ID list from every selected appointment, not only from the
            ' one in the event. For example, the IDs 12 and 15 give "12,15,", which becomes
            ' "12,15" once the trailing comma is removed.
            For Each k In apts
                strappts += k.Id & ","
            Next
            If (strappts.Last = ",") Then
                strappts = strappts.Remove(strappts.LastIndexOf(","), 1)
            End If
            ' The verkettung of the appointment in the event decides the scope. If it is set,
            ' every stempel row sharing that value is deleted, whatever else is selected. If it is
            ' not set, all selected IDs are deleted. If no row exists for the ID, nothing is
            ' deleted from the database.
            Dim ds = SqlDt($"SELECT verkettung FROM stempel WHERE ID = {subj.Id};", constring, dbart)
            If ds.Rows.Count > 0 Then
                If Not IsDBNull(ds.Rows(0).Item("verkettung")) Then
                    SqlSET($"DELETE FROM stempel WHERE verkettung = {ds.Rows(0).Item("verkettung")};", constring, dbart)
                Else
                    SqlSET($"DELETE FROM stempel WHERE ID  IN ({strappts});", constring, dbart)
                End If
            End If
        End If
        ' Runs after both answers, so the view is reloaded even when the deletion was cancelled.
        refreshdata()
        log.Debug("Ende DeleteApt()")
    End Sub
    'Eine Liste mit allen Email Adressen der Administratoren erstellen und diese wiedergeben 
    Public Function GetEmailAdressesofAdminstoList() As List(Of String)
        Dim EmailAdressList As New List(Of String)
        ' This query uses the connection string and database type read from the configuration, not
        ' the shared constring and dbart. Only active rows with rechte 0 and a BenutzerID above 0
        ' are selected.
        Dim messages As DataTable = SqlDt($"SELECT email FROM Mitarbeiter WHERE aktiv = 1 and rechte = 0 and benutzerid > 0 ;", ReadConfigValue("DB_Connectionstring"), ReadConfigValue("DB_Art"))
        ' The method always returns a list, which is empty when nothing matches. A NULL email
        ' becomes an empty string through DBNull's ToString.
        If messages IsNot Nothing AndAlso messages.Rows.Count > 0 Then
            With messages
                For index As Integer = 0 To .Rows.Count - 1 'gehe alle Daten durch
                    EmailAdressList.Add(.Rows(index).Item(0).ToString) 'Füge die Email Adresse aus der Datenbank der Liste der Admins hinzu.
                Next
            End With
            Return EmailAdressList
        End If
        Return (EmailAdressList)
    End Function
    ' Alt:Holt sich die Resturlaubstage vom Vorjahr die restlichen Urlaubstage
    Public Function GetResturlaubVorjahr(user As String) As String
        log.Debug("Start GetResturlaubVorjahr()")
        ' The config value is converted to Boolean. When it is false, the method returns 0 without
        ' touching the database.
        If ReadConfigValue("Vorjahresurlaub") Then
            user = Integer.Parse(user, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            ' Counts leave days with status 1 in the previous calendar year, from 1 January to 31
            ' December inclusive, using the same 8-hour rule. For example, 5 days urlaubvorjahr
            ' minus 2.5 taken returns 2.5.
            Dim tbgedtrurlaub As DataTable = SqlDt($"SELECT ISNULL(SUM(CASE WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) = 8 THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END ),0)as Tage FROM stempel s LEFT OUTER JOIN grund g ON (g.ID = s.Grund) WHERE s.BenutzerID = {user} AND g.Bezeichnung = 'Urlaub' AND s.status = 1 and s.Datum >= DATEADD(yy, DATEDIFF(yy, 0, dateadd(year,-1,GETDATE())), 0) AND s.Datum < DATEADD(yy, DATEDIFF(yy, 0, dateadd(year,-1,GETDATE())) +1, 0);", constring, dbart)
            'Prüfe ob was vom Vorjahr genommen wurde
            If tbgedtrurlaub.Rows.Count > 0 Then
                ''check if Resultsetcmd is not empty
                If Not IsDBNull(tbgedtrurlaub.Rows(0).Item(0)) Then
                    ' A NULL urlaubvorjahr counts as 0 carried-over days.
                    Dim tburlaubgesamt As DataTable = SqlDt($"SELECT ISNULL(urlaubvorjahr,0) from mitarbeiter m where BenutzerID = {user};", constring, dbart)

                    If tburlaubgesamt.Rows.Count > 0 Then
                        ' The Double difference is converted to the String return type using the
                        ' current culture. The result can be negative when more days were taken
                        ' than were carried over.
                        Return Convert.ToDouble(tburlaubgesamt.Rows(0).Item(0)) - Convert.ToDouble(tbgedtrurlaub.Rows(0).Item(0))
                    Else
                        Return 0 'kein Urlaub mehr übrig
                    End If
                Else
                    Return 0 'kein Urlaub mehr übrig
                End If
            Else
                Return 0 'kein Urlaub mehr übrig
            End If
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Creates a new, empty folder under the user's temp path and returns its full path. Nothing in
    ''' this method deletes the folder afterwards.
    ''' </summary>
    Private Function GetTempFolderGuid() As String
        log.Debug("Start GetTempFolderGuid()")
        Dim tempfoldername As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString)
        ' Draws new GUIDs until the name is used by neither a folder nor a file, so an existing
        ' entry is never reused.
        While Directory.Exists(tempfoldername) = True Or System.IO.File.Exists(tempfoldername) = True
            tempfoldername = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString)
        End While
        If Not Directory.Exists(tempfoldername) Then
            Directory.CreateDirectory(tempfoldername)
        End If
        log.Debug($"Rückgabewert: {tempfoldername}")
        log.Debug("Ende GetTempFolderGuid()")
        Return tempfoldername
    End Function
    ''' <summary>
    ''' Returns True when the entry's geaendert column holds any value. It returns False when the
    ''' column is NULL or no entry has this ID.
    ''' </summary>
    Public Function CheckAppointmentEdited(ID As Integer) As Boolean
        Dim CheckMessages As DataTable = SqlDt($"SELECT geaendert FROM stempel WHERE ID = {ID};", constring, dbart)
        If CheckMessages.Rows.Count > 0 Then
            If IsDBNull(CheckMessages.Rows(0).Item(0)) Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True only when the entry exists and is still open (Datum_End NULL). For a missing ID
    ''' it returns False, while CheckAppointmentClosed returns True, so the two are not exact
    ''' opposites.
    ''' </summary>
    Public Function CheckAppointmentActive(ID As Integer) As Boolean
        Dim CheckMessages As DataTable = SqlDt($"SELECT Datum_End FROM stempel WHERE ID = {ID};", constring, dbart)
        If CheckMessages.Rows.Count > 0 Then
            If IsDBNull(CheckMessages.Rows(0).Item(0)) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#End Region
End Class
