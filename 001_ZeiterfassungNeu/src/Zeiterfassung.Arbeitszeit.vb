Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Novacode

Partial Public Class Zeiterfassung

#Region "Deklarationen"
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#End Region

#Region "Logging"
#End Region

#Region "Funktionen"

#Region "objektübergreifende Funktionen"

#Region "Holen"

    ''' <summary>
    ''' Sums the stamped working time of one employee as ticks, so 1 h equals 36,000,000,000. Only
    ''' stamps that start between anfagsdatum and just before midnight after enddatum count, and
    ''' each one counts in full even if it ends after enddatum. The dates go into the SQL as
    ''' dd.MM.yyyy text, which the database has to read as day-month-year.
    ''' </summary>
    Public Function GetWorkingTime(anfagsdatum As DateTime, enddatum As DateTime, emplayeeID As String, Optional boolStichtag As Boolean = True) As Long
        log.Debug("Start GetWorkingTime()")

        Dim dt As DataTable
        ' Stays 0 when no stamp qualifies.
        Dim totalticks As Long = 0
        ' Doubles single quotes so the ID can sit inside the SQL literals.
        Dim mitarbeiterID As String = Replace(emplayeeID, "'", "''")

        If boolStichtag = True Then
            ' Counts from the later of anfagsdatum and the employee's latest Stichtag. Only stamps
            ' with no reason, reason 0 or a reason flagged as working time count. Open stamps run
            ' until the server's current time.
            dt = sql.SqlDt($"SELECT DATEDIFF(SECOND, stempel.Datum, ISNULL(stempel.Datum_End, GETDATE())) AS Stempelzeit
                                                            FROM dbo.stempel stempel
                                                            LEFT JOIN dbo.mitarbeiter mitarbeiter
                                                              ON (mitarbeiter.BenutzerID = stempel.BenutzerID)
                                                            LEFT JOIN dbo.grund grund
                                                              ON (grund.ID = stempel.Grund)
                                                            WHERE (stempel.grund IS NULL
                                                            OR stempel.grund = 0
                                                            OR grund.istarbeitszeit = 1)
                                                            AND stempel.sichtbar = 1
                                                            AND mitarbeiter.Aktiv = 1
                                                            AND stempel.Datum BETWEEN CASE WHEN 
                                                                (SELECT TOP 1 datum FROM stichtage WHERE benutzerid = '{mitarbeiterID}' ORDER BY datum DESC) > '{anfagsdatum:dd.MM.yyyy}' THEN 
                                                                    (SELECT TOP 1 datum FROM stichtage WHERE benutzerid = '{mitarbeiterID}' ORDER BY datum DESC) 
                                                                 ELSE  '{anfagsdatum:dd.MM.yyyy}' 
                                                            END 
                                                            AND DATEADD(millisecond, -1, DATEADD(DAY, 1, '{enddatum:dd.MM.yyyy}'))
                                                            AND stempel.Datum < ISNULL(stempel.Datum_End, GETDATE())
                                                            AND mitarbeiter.BenutzerID = '{mitarbeiterID}'
                                                            ORDER BY stempel.Zeitprofil DESC;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        Else
            ' Same filter without the Stichtag. The condition Datum < end drops stamps whose end
            ' is not after their start, so no zero or negative seconds are added.
            dt = sql.SqlDt($"SELECT DATEDIFF(SECOND, stempel.Datum, ISNULL(stempel.Datum_End, GETDATE())) AS Stempelzeit
                                                            FROM dbo.stempel stempel
                                                            LEFT JOIN dbo.mitarbeiter mitarbeiter
                                                              ON (mitarbeiter.BenutzerID = stempel.BenutzerID)
                                                            LEFT JOIN dbo.grund grund
                                                              ON (grund.ID = stempel.Grund)
                                                            WHERE (stempel.grund IS NULL
                                                            OR stempel.grund = 0
                                                            OR grund.istarbeitszeit = 1)
                                                            AND stempel.sichtbar = 1
                                                            AND mitarbeiter.Aktiv = 1
                                                            AND stempel.Datum BETWEEN '{anfagsdatum:dd.MM.yyyy}' AND DATEADD(millisecond, -1, DATEADD(DAY, 1, '{enddatum:dd.MM.yyyy}'))
                                                            AND stempel.Datum < ISNULL(stempel.Datum_End, GETDATE())
                                                            AND mitarbeiter.BenutzerID = '{mitarbeiterID}'
                                                            ORDER BY stempel.Zeitprofil DESC;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        End If

        ' The row order from ORDER BY Zeitprofil does not change the sum.
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Each value is a duration in seconds, so TimeSpan.FromSeconds gives its Ticks.
            ' Example: 30600 adds 8.5 h = 306,000,000,000 ticks.
            totalticks += TimeSpan.FromSeconds(CDbl(dt.Rows(i)(0))).Ticks
        Next

        log.Debug($"Rückgabewert:{totalticks}")
        log.Debug("Ende GetWorkingTime()")

        Return totalticks
    End Function

    ''' <summary>
    ''' Returns the employee's Urlaub column as stored; NeuerTermin puts it into the leave summary
    ''' as the entitlement figure.
    ''' </summary>
    Public Function GetTotalHolidaysThisYear(benutzerID As Integer) As Double
        log.Debug("Start GetTotalHolidaysThisYear()")

        ' BenutzerID is an Integer, so it goes into the SQL text without quotes.
        Dim d = sql.SqlDt($"SELECT Urlaub FROM Mitarbeiter WHERE BenutzerID = {benutzerID}", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        If d.Rows.Count > 0 Then
            ' No employee row or a NULL Urlaub both give 0.
            If Not IsDBNull(d.Rows(0)(0)) Then
                log.Debug($"Rückgabewert: {d.Rows(0)(0)}")
                log.Debug("Ende GetTotalHolidaysThisYear()")

                Return Convert.ToDouble(d.Rows(0)(0))
            Else
                log.Debug("Rückgabewert: 0")
                log.Debug("Ende GetTotalHolidaysThisYear()")

                Return 0
            End If
        Else
            log.Debug("Rückgabewert: 0")
            log.Debug("Ende GetTotalHolidaysThisYear()")

            Return 0
        End If


    End Function

    ''' <summary>
    ''' Counts leave days for stamps whose reason is named Urlaub and whose status is other than 2.
    ''' With both strings set, the range runs from startDate 00:00:00 to endDate 23:59:59. The sum
    ''' returns through the String type, so 2.5 days appear in the current culture's format, for
    ''' example 2,5 under German settings.
    ''' </summary>
    Public Function GetClaimedHolidayAmount(benutzerid As Integer, startDate As String, endDate As String) As String
        log.Debug("Start GetClaimedHolidayAmount()")

        Dim d As DataTable

        ' And evaluates both sides; the ranged query runs only when both strings are set.
        If startDate <> Nothing And
           endDate <> Nothing Then

            ' CDate parses the strings with the current culture and throws on text that is not a
            ' date.
            Select Case CDate(startDate).DayOfWeek
                Case DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday, DayOfWeek.Saturday, DayOfWeek.Sunday
                    ' A leave stamp counts 1 day when its hours reach the profile's hours (8 if it
                    ' has no profile) and 0.5 when under 8 h. Example: profile 07:00–15:00 and a 4
                    ' h stamp give 0.5. Stamps with status 2 are left out.
                    d = sql.SqlDt(String.Format("SELECT ISNULL(SUM(CASE WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) >= ISNULL(DATEDIFF(HOUR,z.von,z.bis),8) THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END ),0)as Tage FROM stempel s LEFT OUTER JOIN grund g ON (g.ID = s.Grund) LEFT OUTER JOIN Zeitprofile z ON (z.ID = s.zeitprofil)  WHERE s.BenutzerID = {0} AND g.Bezeichnung = 'Urlaub' AND s.status <> 2 AND s.datum BETWEEN '{1} 00:00:00' AND '{2} 23:59:59';", benutzerid, CDate(startDate).ToString("dd.MM.yyyy"), CDate(endDate).ToString("dd.MM.yyyy"), GetTimeProfilIDByDate(CDate(startDate), benutzerid)), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                Case Else
                    log.Debug("Rückgabewert:Nothing")
                    log.Debug("Ende GetClaimedHolidayAmount()")

                    Return Nothing
            End Select
        Else
            ' With no date range, this counts leave from 1 January of the current year up to the
            ' start of startDate.
            d = sql.SqlDt($"Select ISNULL(SUM(CASE WHEN DATEDIFF(HOUR, s.Datum, s.Datum_End) >= ISNULL(DATEDIFF(HOUR,z.von,z.bis),8) Then 1 When DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 Then 0.5 End ),0)As Tage FROM stempel s LEFT OUTER JOIN grund g On (g.ID = s.Grund) LEFT OUTER JOIN Zeitprofile z On (z.ID = s.zeitprofil)  WHERE s.BenutzerID = {benutzerid} And g.Bezeichnung = 'Urlaub' AND s.status <> 2 AND s.datum BETWEEN '{New Date(Now.Year, Now.Month, Now.Day).Date.ToString("yyyy")}0101 00:00:00' AND '{CDate(startDate).ToString("yyyyMMdd")} 00:00:00';", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        End If

        ' Both fallbacks return 0, which the String return type turns into "0", the same value the
        ' queries' ISNULL yields when no stamp matches.
        If d.Rows.Count > 0 Then
            If Not IsDBNull(d.Rows(0)(0)) Then
                log.Debug($"Rückgabewert:{d.Rows(0)(0)}")
                log.Debug("Ende GetClaimedHolidayAmount()")

                Return d.Rows(0)(0)
            Else
                log.Debug("Rückgabewert:0")
                log.Debug("Ende GetClaimedHolidayAmount()")

                Return 0
            End If
        Else
            log.Debug("Rückgabewert:0")
            log.Debug("Ende GetClaimedHolidayAmount()")

            Return 0
        End If
    End Function

    ''' <summary>
    ''' Looks up the profile assigned to the employee on exactly that day. yyyyMMdd literals are
    ''' read the same under any SQL Server language setting. With several assignments on one day,
    ''' TOP 1 without ORDER BY returns any one of them.
    ''' </summary>
    Public Function GetTimeProfilIDByDate(d8 As Date, benutzerID As Integer) As Int32
        log.Debug("Start GetTimeProfilIDByDate()")

        Dim dt As DataTable

        dt = sql.SqlDt($"SELECT TOP 1 zeitprofilid FROM Zeitprofil_zuordnung z LEFT OUTER JOIN Zeitprofile p ON (p.ID = z.zeitprofilID) WHERE z.mitarbeiterID = {benutzerID} AND z.Datum = '{d8.ToString("yyyyMMdd")}';", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        If dt.Rows.Count > 0 Then
            If Not String.IsNullOrEmpty(dt.Rows(0)(0)) Then
                log.Debug($"Rückgabewert:{dt.Rows(0)(0)}")
                log.Debug("Ende GetTimeProfilIDByDate()")

                ' A Nothing return from an Int32 function yields 0, so 0 means no profile is
                ' assigned to that exact date.
                Return dt.Rows(0)(0)
            Else
                log.Debug("Rückgabewert:Nothing")
                log.Debug("Ende GetTimeProfilIDByDate()")

                Return Nothing
            End If
        Else
            log.Debug("Rückgabewert:Nothing")
            log.Debug("Ende GetTimeProfilIDByDate()")

            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Matches the name exactly against grund.Bezeichnung, with single quotes doubled so names
    ''' containing an apostrophe stay inside the literal.
    ''' </summary>
    Public Function GetReasonID(Grund As String) As Int32
        log.Debug("Start GetReasonID()")

        Select Case Grund
            ' The plain in/out reason maps to 0 without a lookup, matching the grund = 0 rows that
            ' GetWorkingTime counts as work.
            Case "Ein-/Ausgestempelt"
                log.Debug("Rückgabewert:0")
                log.Debug("Ende GetReasonID()")

                Return 0
            Case Else
                Dim dt As DataTable

                dt = sql.SqlDt($"SELECT ID FROM Grund WHERE Bezeichnung = '{Replace(Grund, "'", "''")}';", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                If dt.Rows.Count > 0 Then
                    log.Debug($"Rückgabewert:{dt.Rows(0)("ID")}")
                    log.Debug("Ende GetReasonID()")

                    ' With duplicate names, the first row returned wins. An unknown name returns
                    ' 0, like the plain in/out reason.
                    Return dt.Rows(0)("ID")
                Else
                    log.Debug("Rückgabewert:Nothing")
                    log.Debug("Ende GetReasonID()")

                    Return Nothing
                End If
        End Select
    End Function

    ''' <summary>
    ''' Builds the display table of requests: rows that share a verkettung collapse into one row
    ''' covering the whole chain, and rows without one are copied. Every row of dtAnfragen needs
    ''' verkettung, benutzerid, id, Name, Status and Notiz; unchained rows also need Start, Ende and
    ''' Dauer.
    ''' </summary>
    Public Function GetDtUrlaub(verkettungsliste As List(Of String), dtAnfragen As DataTable) As DataTable
        log.Debug("Start holeUrlaubsanträgeExtracted()")

        Dim dtExtrahiert As New DataTable()

        ' Start and Ende are DateTime and Dauer is Double; the other columns are given no type and
        ' so hold strings.
        dtExtrahiert.Columns.AddRange(New DataColumn() { _
                      New DataColumn("id"), _
                      New DataColumn("Name"), _
                      New DataColumn("Status"), _
                      New DataColumn("Start", GetType(DateTime)), _
                      New DataColumn("Ende", GetType(DateTime)), _
                      New DataColumn("Dauer", GetType(Double)), _
                      New DataColumn("Notiz"), _
                      New DataColumn("verkettung"), _
                      New DataColumn("BenutzerID")})


        For i As Integer = 0 To dtAnfragen.Rows.Count - 1
            Dim newRow As DataRow = dtExtrahiert.NewRow()

            If Not IsDBNull(dtAnfragen.Rows(i)("verkettung")) Then
                ' verkettungsliste belongs to the caller and is extended here, so a chain already
                ' listed, here or by an earlier call, gets no second row.
                If Not verkettungsliste.Contains(dtAnfragen.Rows(i)("verkettung")) Then
                    ' The value is converted to String for the list, so Contains compares the text
                    ' of the chain number.
                    verkettungsliste.Add(dtAnfragen.Rows(i)("verkettung"))

                    ' A chain becomes one row: earliest start, latest end, and 1 day per stamp
                    ' whose hours equal the profile's exactly, 0.5 per stamp under 8 h.
                    Dim dtMinMax As DataTable = sql.SqlDt($"SELECT MIN(datum) AS erstesdatum,MAX(datum_End)AS letztesdatum,SUM(CASE WHEN DATEDIFF(HOUR,Datum,Datum_End) = DATEDIFF(HOUR,z.von,z.bis) THEN 1 WHEN DATEDIFF(HOUR,Datum,Datum_End) < 8 THEN 0.5 END) AS Dauer FROM stempel s LEFT JOIN zeitprofile z ON (z.ID = s.zeitprofil) WHERE verkettung = {dtAnfragen.Rows(i)("verkettung")};", constring, dbart)

                    ' id, Name, Status, Notiz and BenutzerID come from the first request row of
                    ' the chain in dtAnfragen order; Start, Ende and Dauer come from all of its
                    ' stamps, whatever their status.
                    newRow("BenutzerID") = dtAnfragen.Rows(i)("benutzerid")
                    newRow("id") = dtAnfragen.Rows(i)("id")
                    newRow("Name") = dtAnfragen.Rows(i)("Name")
                    newRow("Status") = dtAnfragen.Rows(i)("Status")
                    ' MIN and MAX run over every stamp of the chain, so a Monday-to-Wednesday
                    ' chain shows Monday's start and Wednesday's end.
                    newRow("Start") = dtMinMax.Rows(0)("erstesdatum")
                    newRow("Ende") = dtMinMax.Rows(0)("letztesdatum")
                    ' Example: with an 8 h profile, stamps of 8 h, 8 h and 4 h give 2.5. A 9 h
                    ' stamp there adds nothing, because the CASE has no ELSE and SUM skips the
                    ' NULL.
                    newRow("Dauer") = dtMinMax.Rows(0)("Dauer")
                    newRow("Notiz") = dtAnfragen.Rows(i)("Notiz")
                    newRow("verkettung") = dtAnfragen.Rows(i)("verkettung")

                    dtExtrahiert.Rows.Add(newRow)
                End If
            Else
                ' Unchained requests are copied as they are and leave the verkettung column empty.
                newRow("benutzerid") = dtAnfragen.Rows(i)("benutzerid")
                ' Unchained rows keep Start, Ende and Dauer as delivered in dtAnfragen, without
                ' recomputing them from stamps.
                newRow("id") = dtAnfragen.Rows(i)("id")
                newRow("Name") = dtAnfragen.Rows(i)("Name")
                newRow("Status") = dtAnfragen.Rows(i)("Status")
                newRow("Start") = dtAnfragen.Rows(i)("Start")
                newRow("Ende") = dtAnfragen.Rows(i)("Ende")
                newRow("Dauer") = dtAnfragen.Rows(i)("Dauer")
                newRow("Notiz") = dtAnfragen.Rows(i)("Notiz")

                dtExtrahiert.Rows.Add(newRow)
            End If
        Next

        log.Debug("Ende holeUrlaubsanträgeExtracted()")

        Return dtExtrahiert
    End Function

    ''' <summary>
    ''' Loads the gegenbuchung rows of one employee into Gegenbuchung objects holding a date and a
    ''' duration. The range runs from 00:00:01 on datevon to 23:59:59 on datebis, so a row at
    ''' exactly midnight on datevon is left out. Errors are only logged, and the list then holds
    ''' whatever rows were read before the error, possibly none.
    ''' </summary>
    Public Function GetGegenbuchungen(BenutzerID As Integer, datevon As DateTime, datebis As DateTime) As List(Of Gegenbuchung)
        log.Debug("Start GetGegenbuchungen()")

        Dim List As New List(Of Gegenbuchung)
        Try
            ' Dates use yyyyMMdd with a time, which SQL Server reads the same under any language
            ' setting.
            Dim dt = sql.SqlDt($"SELECT datum, dauer FROM gegenbuchung WHERE benutzerid = {BenutzerID} AND datum BETWEEN '{datevon.ToString("yyyyMMdd")} 00:00:01' AND '{datebis.ToString("yyyyMMdd")} 23:59:59'", constring, dbart)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        Dim Gegenbuchung As New Gegenbuchung
                        Gegenbuchung.datum = CDate(dt.Rows(i)(0))
                        ' CInt throws on a NULL or non-numeric dauer, which ends the loop in the
                        ' Catch.
                        Gegenbuchung.dauer = CInt(dt.Rows(i)(1))

                        List.Add(Gegenbuchung)
                    Next

                    log.Debug($"Rückgabewert:{List}")
                    log.Debug("Ende GetGegenbuchungen()")

                    Return List
                End If
            End If
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

        log.Debug($"Rückgabewert:{List}")
        log.Debug("Ende GetGegenbuchungen()")

        Return List
    End Function

    ''' <summary>
    ''' Gives the newest Stichtag as a nullable Date, the same date that GetWorkingTime and
    ''' GetTargetTime take inside their SQL as the lower bound.
    ''' </summary>
    Public Function GetStichtag() As Date?
        log.Debug("Start GetStichtag()")

        Dim stichtag As Date? = Nothing
        ' Always reads the shared selectedItem. Returns Nothing when the employee has no Stichtag.
        Dim dt = sql.SqlDt($"SELECT TOP 1 datum FROM stichtage WHERE benutzerid = '{Replace(selectedItem, "'", "''")}' ORDER BY datum DESC;", constring, dbart)

        If dt IsNot Nothing AndAlso
           dt.Rows.Count > 0 AndAlso
           Not String.IsNullOrEmpty(dt.Rows(0)(0)) Then

            stichtag = Convert.ToDateTime(dt.Rows(0)(0))
        End If

        log.Debug($"Rückgabewert: {stichtag}")
        log.Debug("Ende GetStichtag()")

        Return stichtag
    End Function

    ''' <summary>
    ''' Returns the target time in ticks from the profiles assigned to selectedItem, one profile
    ''' length per assigned day; days without an assignment add nothing.
    ''' </summary>
    Public Function GetTargetTime(startDate As Date, endDate As Date, Optional boolStichtag As Boolean = True) As Long
        log.Debug("Start GetTargetTime()")

        Dim Ticks As Long = 0
        Dim listOfDates As New List(Of Date)
        Dim d As Date = startDate
        Dim dt As New DataTable
        ' Quotes are doubled because selectedItem goes inside SQL string literals.
        Dim benutzer As String = Replace(selectedItem, "'", "''")

        While d <= endDate
            listOfDates.Add(d)
            d = d.AddDays(1)
        End While

        If boolStichtag = True Then
            ' Reads selectedItem, not a parameter. Sums each assigned day's profile minutes from
            ' the later of startDate and the latest Stichtag. Example: five days at 08:00–16:30
            ' give 2550 minutes.
            dt = sql.SqlDt($"SELECT TOP 1 SUM(DATEDIFF(MINUTE,p.von,p.bis)) AS 'Arbeitsminuten' FROM Zeitprofil_zuordnung z LEFT OUTER JOIN Zeitprofile p ON (p.ID = z.zeitprofilID) WHERE z.mitarbeiterID = '{benutzer}' AND z.Datum BETWEEN CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE benutzerid = '{benutzer}' ORDER BY datum DESC) > '{startDate.ToString("yyyyMMdd")}' THEN (SELECT TOP 1 datum FROM stichtage WHERE benutzerid = '{benutzer}' ORDER BY datum DESC) ELSE  '{startDate.ToString("yyyyMMdd")}' END AND  '{endDate.ToString("yyyyMMdd")}';", constring, dbart)
        Else
            ' Without the Stichtag, the range is exactly startDate to endDate, with both days
            ' included.
            dt = sql.SqlDt($"SELECT TOP 1 SUM(DATEDIFF(MINUTE,p.von,p.bis)) AS 'Arbeitsminuten' FROM Zeitprofil_zuordnung z LEFT OUTER JOIN Zeitprofile p ON (p.ID = z.zeitprofilID) WHERE z.mitarbeiterID = '{benutzer}' AND z.Datum BETWEEN '{startDate.ToString("yyyyMMdd")}' AND '{endDate.ToString("yyyyMMdd")}';", constring, dbart)
        End If

        ' Example: 2550 minutes give 2550 × 600,000,000 = 1,530,000,000,000 ticks, or 42.5 h.
        If dt IsNot Nothing AndAlso
           dt.Rows.Count > 0 AndAlso
           Not IsDBNull(dt.Rows(0)(0)) AndAlso
           Not String.IsNullOrEmpty(dt.Rows(0)(0)) Then

            ' No assignment in the range leaves a NULL sum, which is skipped, so the result is 0.
            Ticks = TimeSpan.FromMinutes(dt.Rows(0)(0)).Ticks

            log.Debug($"Rückgabewert:{Ticks}")
            log.Debug("Ende GetTargetTime()")

            Return Ticks

        Else
            log.Debug($"Rückgabewert:{Ticks}")
            log.Debug("Ende GetTargetTime()")

            Return Ticks
        End If
    End Function

    ''' <summary>
    ''' Counts the logged-in user's working days between the dates of the two editors. Example:
    ''' Monday to Friday with profiles assigned Monday to Thursday gives 4, while a user with no
    ''' assignments at all gets 5.
    ''' </summary>
    Public Function GetAnzahlTage(date1 As DateEdit, date2 As DateEdit) As Integer
        log.Debug("Start GetAnzahlTage()")

        'Get the date as ListOfDates
        Dim listOfDates = New List(Of Date)
        ' d keeps date1's time of day, so if that time is later than date2's, the last day is
        ' never reached.
        Dim d As Date = date1.DateTime

        While d <= date2.DateTime
            ' Counts only days checkArbeitstag accepts, both ends included. If date2 is before
            ' date1, the result is 0.
            If checkArbeitstag(d, 0) Then
                listOfDates.Add(d)
            End If
            d = d.AddDays(1)
        End While

        log.Debug($"Rückgabewert: {listOfDates.Count}")
        log.Debug("Ende GetAnzahlTage()")

        Return listOfDates.Count
    End Function

#End Region

#Region "Ein-Ausstempeln"

    ''' <summary>
    ''' Sets Datum_End of the stamp held in the shared id to the server's current time and reloads
    ''' the view. The caller must set id first, as Stempeln does.
    ''' </summary>
    Public Sub Ausstempeln()
        log.Debug("Start Ausstempeln")

        'Ausstempeln
        sql.SqlSET($"UPDATE stempel Set Datum_End = GETDATE() WHERE ID = {id};", constring, dbart)
        ' refreshdata runs after every clock-out, including the one Einstempeln triggers before it
        ' opens the next stamp.
        refreshdata()

        log.Debug("Ende Ausstempeln")
    End Sub
    ''' <summary>
    ''' Starts a new stamp for the logged-in user with the clicked item's reason, using the server
    ''' time as the start and giving no Datum_End value, so the stamp stays open until the next
    ''' Ausstempeln.
    ''' </summary>
    Public Sub Einstempeln(sender As Object, e As ItemClickEventArgs)
        log.Debug("Start Einstempeln")

        ' Closes the open stamp before any workday check, so on a non-working day the previous
        ' stamp ends and no new one starts.
        If id <> Nothing Then Ausstempeln()

        ' Checks today for the logged-in user, since checkArbeitstag maps 0 to
        ' angemeldeterBenutzer.
        If checkArbeitstag(Now, 0) Then
            ' The clicked bar item's Id is used as the Grund ID.
            Dim dt = sql.SqlDt($"Select bestaetigung FROM grund WHERE ID = {e.Item.Id};", constring, dbart)

            ' For the plain item, Id 0, this branch runs unless grund holds a row with ID 0.
            If dt.Rows.Count = 0 Then
                ' No matching reason row means a plain visible stamp with a NULL reason.
                sql.SqlSET($"INSERT INTO stempel (BenutzerID, Datum, Grund, sichtbar, Status, zeitprofil) VALUES ({angemeldeterBenutzer},GETDATE(),NULL,1,1,{GetTimeProfilIDByDate(Now, angemeldeterBenutzer)});", constring, dbart)

            ElseIf dt.Rows.Count > 0 Then
                ' bestaetigung 0 means no confirmation is needed, so the stamp is stored visible
                ' with status 1.
                If dt.Rows(0)("bestaetigung") = 0 Then
                    Try
                        sql.SqlSET($"INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil) VALUES ({angemeldeterBenutzer},GETDATE(),{e.Item.Id},1,1,{GetTimeProfilIDByDate(Now, angemeldeterBenutzer)});", constring, dbart)

                    Catch ex As Exception
                        ' A failed insert is only logged; refreshdata still runs below.
                        log.Error(ex.Message, ex)
                    End Try
                Else
                    Try
                        ' Reasons needing confirmation are stored hidden with status 0.
                        ' GetWorkingTime counts only sichtbar = 1, so they add no time.
                        sql.SqlSET($"INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil) VALUES ({angemeldeterBenutzer},GETDATE(),{e.Item.Id},0,0,{GetTimeProfilIDByDate(Now, angemeldeterBenutzer)});", constring, dbart)

                    Catch ex As Exception
                        log.Error(ex.Message, ex)
                    End Try
                End If
            End If
        Else
            XtraMessageBox.Show($"An diesem Tag arbeitet der Mitarbeiter {GetEmployeeNameByID(angemeldeterBenutzer)} laut Zeitprofil nicht.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Exit skips the final refreshdata; if a stamp was closed above, Ausstempeln has
            ' already refreshed the view.
            Exit Sub
        End If

        'Ansicht aktualisieren
        refreshdata()

        log.Debug("Ende Einstempeln")
    End Sub

    ''' <summary>
    ''' Rebuilds the stamping menu from the active reasons. It can run repeatedly without
    ''' duplicating buttons, because the old items and links are removed before the new ones are
    ''' added.
    ''' </summary>
    Private Sub AktionenEintragen()
        log.Debug("Start AktionenEintragen()")
        ' "Actions" > "Action" holds one item per active reason, its Id being the reason's ID; 0 is
        ' the plain clock in/out.
        Dim dtGruende As DataTable = sql.SqlDt("SELECT ID, Bezeichnung FROM grund WHERE Aktiv = 1 ORDER BY ID;", constring, dbart)
        ' Old items are also removed from RibbonControl1.Items, not just the submenu, so no stale
        ' buttons stay registered on the ribbon.
        For Each l As BarItemLink In BarSubItem9.ItemLinks
            RibbonControl1.Items.Remove(l.Item)
        Next
        BarSubItem9.ItemLinks.Clear()
        ' The plain entry comes first with Id 0, so it heads the menu above the reasons in ID
        ' order.
        Dim eintraege As New List(Of BarButtonItem) From {New BarButtonItem() With {.Caption = "Ein-/Ausgestempelt", .Id = 0}}
        For Each dr As DataRow In dtGruende.Rows
            eintraege.Add(New BarButtonItem() With {.Caption = CStr(dr("Bezeichnung")), .Id = CInt(dr("ID"))})
        Next
        For Each eintrag In eintraege
            RibbonControl1.Items.Add(eintrag)
            ' Each button calls Stempeln, which tells the reasons apart only by e.Item.Id.
            AddHandler eintrag.ItemClick, AddressOf Stempeln
            ' The link shows the button under Actions > Action, while the item itself sits in the
            ' ribbon's Items collection.
            BarSubItem9.ItemLinks.Add(eintrag)
        Next
        log.Debug("Ende AktionenEintragen()")
    End Sub

    Private Sub Stempeln(sender As Object, e As ItemClickEventArgs)
        log.Debug("Start Stempeln()")
        ' id is the open entry of the logged-in user; "Ein-/Ausgestempelt" on an open entry only
        ' clocks out.
        Dim dtOffen As DataTable = sql.SqlDt("SELECT TOP 1 ID FROM stempel WHERE BenutzerID = @id AND sichtbar = 1 AND Datum_End IS NULL ORDER BY Datum DESC;", constring, dbart, New SqlParameter("@id", angemeldeterBenutzer))
        ' id becomes the user's newest open visible stamp, or 0 when none is open.
        id = If(dtOffen.Rows.Count > 0, CInt(dtOffen.Rows(0)(0)), 0)
        ' Example: the plain item with an open stamp only clocks out, and the plain item with none
        ' opens a plain stamp. Any reason closes the open stamp and opens one with that reason.
        If e.Item.Id = 0 AndAlso id <> 0 Then Ausstempeln() Else Einstempeln(sender, e)
        log.Debug("Ende Stempeln()")
    End Sub

    Private Function checkArbeitstag(tag As Date, benutzerID As Integer) As Boolean
        log.Debug("Start checkArbeitstag()")
        ' 0 stands for the logged-in user. An employee with time profiles works only on days that
        ' have one assigned; without any profile every day is a working day.
        Dim dt As DataTable = sql.SqlDt("SELECT COUNT(*) AS Gesamt, SUM(CASE WHEN Datum = @tag THEN 1 ELSE 0 END) AS Tag FROM Zeitprofil_zuordnung WHERE mitarbeiterID = @id;", constring, dbart,
                                        New SqlParameter("@tag", tag.Date), New SqlParameter("@id", If(benutzerID = 0, angemeldeterBenutzer, benutzerID)))
        log.Debug("Ende checkArbeitstag()")
        ' Both aggregates give one row. With no assignments SUM is NULL, but Gesamt = 0 satisfies
        ' OrElse first, so CInt never sees that NULL.
        Return CInt(dt.Rows(0)("Gesamt")) = 0 OrElse CInt(dt.Rows(0)("Tag")) > 0
    End Function
#End Region

#End Region

#End Region

#Region "Urlaub"

    ''' <summary>
    ''' Fills each %…% placeholder with its argument exactly as given, with no formatting, and
    ''' returns the full path of the saved copy.
    ''' </summary>
    Public Function UrlaubsAntragErstellen(MITARBEITERNAME As String, URLAUBVON As String, URLAUBBIS As String, URLAUBGESAMT As String, URLAUBBEANSPRUCHT As String, URLAUBBEANSPRUCHEN As String, URLAUBREST As String, DATUMHEUTE As String) As String
        log.Debug("Start UrlaubsAntragErstellen()")

        Dim fileURL = IO.Path.Combine(Application.StartupPath, "Urlaubsantrag.docx")
        ' DocX.Load throws if the template is missing, and nothing in this method catches it.
        Dim Datei = DocX.Load(fileURL)

        ' Every occurrence of each %PLACEHOLDER% in the document is replaced.
        Datei.ReplaceText("%MITARBEITERNAME%", MITARBEITERNAME)
        Datei.ReplaceText("%URLAUBVON%", URLAUBVON)
        Datei.ReplaceText("%URLAUBBIS%", URLAUBBIS)
        Datei.ReplaceText("%URLAUBGESAMT%", URLAUBGESAMT)
        Datei.ReplaceText("%URLAUBBEANSPRUCHT%", URLAUBBEANSPRUCHT)
        Datei.ReplaceText("%URLAUBBEANSPRUCHEN%", URLAUBBEANSPRUCHEN)
        Datei.ReplaceText("%URLAUBREST%", URLAUBREST)
        Datei.ReplaceText("%DATUMHEUTE%", DATUMHEUTE)

        ' The template next to the executable is only read. The filled copy goes to the temp
        ' folder, with spaces in the whole file name turned into underscores.
        Dim strFileName = Path.Combine(GetTempFolderGuid(), $"Urlaubsantrag {MITARBEITERNAME} {Date.Now:dd.MM.yyyy}.docx".Replace(" ", "_"))
        Datei.SaveAs(strFileName)

        log.Debug($"Rückgabewert: {strFileName}")
        log.Debug("Ende UrlaubsAntragErstellen()")

        Return strFileName
    End Function

#End Region

End Class
