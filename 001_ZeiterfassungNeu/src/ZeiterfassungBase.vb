''' <summary>
''' Reads employee data, clock stamps and reason and time-profile tables through sql.SqlDt, opening
''' each query with the connection string and database kind read from the app config, and turns the
''' first result cell into a name, a worked duration, a holiday count or an ID. Each function builds
''' its own SQL text by formatting its parameters into it and keeps no state between calls. When a
''' row or a value is missing, the functions fall back to Nothing or 0 instead of failing.
''' GetClaimedHolidayAmount calls GetTimeProfilIDByDate, and the other functions stand on their own.
''' </summary>
Public Module ZeiterfassungBase
    Public Function GetEmployeeNameByID(ByVal benutzerID As Integer) As String
        ' The name is built in SQL from first and last name with a space between them, so a NULL
        ' in either part can make the whole Name NULL.
        Dim tab As DataTable = sql.SqlDt(String.Format("SELECT (Vorname + ' ' + nachname) AS Name FROM Mitarbeiter WHERE BenutzerID = {0};", benutzerID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        If tab.Rows.Count > 0 Then
            If Not IsDBNull(tab.Rows(0)("Name")) Then
                Return tab.Rows(0)("Name")
            Else
                ' Both a NULL name and an unknown ID give Nothing, so callers cannot tell the two
                ' cases apart.
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Adds up the worked time of one employee from start date to end date, counted in ticks. An ID
    ''' that does not parse as an integer leaves employeeNumber at 0, which is then used in the
    ''' query.
    ''' </summary>
    Public Function GetWorkingTime(ByVal anfagsdatum As Date, ByVal enddatum As Date, ByVal emplayeeID As String, Optional ByVal boolStichtag As Boolean = True) As Long
        Dim tab As DataTable
        Dim employeeNumber As Integer
        Integer.TryParse(emplayeeID, employeeNumber)
        ' With boolStichtag set, the lower bound is the later of anfagsdatum and the employee's
        ' newest Stichtag date. For example, a start of 01.03 and a newest Stichtag of 15.03 count
        ' stamps only from 15.03 on.
        If boolStichtag = True Then
            ' Only visible stamps of active employees count, and only those with no reason, reason
            ' 0, or a reason marked as working time. A stamp that is still open is measured up to
            ' GETDATE().
            tab = sql.SqlDt(String.Format("SELECT DATEDIFF(SECOND, stempel.Datum, ISNULL(stempel.Datum_End, GETDATE())) AS Stempelzeit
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
                                                                (SELECT TOP 1 datum FROM stichtage WHERE benutzerid = {2} ORDER BY datum DESC) > '{0:dd.MM.yyyy}' THEN 
                                                                    (SELECT TOP 1 datum FROM stichtage WHERE benutzerid = {2} ORDER BY datum DESC) 
                                                                 ELSE  '{0:dd.MM.yyyy}' 
                                                            END 
                                                            AND DATEADD(millisecond, -1, DATEADD(DAY, 1, '{1:dd.MM.yyyy}'))
                                                            AND stempel.Datum < ISNULL(stempel.Datum_End, GETDATE())
                                                            AND mitarbeiter.BenutzerID = {2}
                                                            ORDER BY stempel.Zeitprofil DESC;", anfagsdatum, enddatum, employeeNumber), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        Else
            ' Same filters as the branch above, but the range starts exactly at anfagsdatum,
            ' whatever Stichtag dates exist.
            tab = sql.SqlDt(String.Format("SELECT DATEDIFF(SECOND, stempel.Datum, ISNULL(stempel.Datum_End, GETDATE())) AS Stempelzeit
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
                                                            AND stempel.Datum BETWEEN '{0:dd.MM.yyyy}' AND DATEADD(millisecond, -1, DATEADD(DAY, 1, '{1:dd.MM.yyyy}'))
                                                            AND stempel.Datum < ISNULL(stempel.Datum_End, GETDATE())
                                                            AND mitarbeiter.BenutzerID = {2}
                                                            ORDER BY stempel.Zeitprofil DESC;", anfagsdatum, enddatum, employeeNumber), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        End If
        ' Kept as Long because the sum is in ticks, and a single working day is already about
        ' 2.9e11 ticks.
        Dim total As Long = 0
            For i As Integer = 0 To tab.Rows.Count - 1
                ' Each value is the duration in whole seconds, converted to ticks. For example
                ' 30600 seconds give 8.5 h = 306,000,000,000 ticks.
                total += Convert.ToInt64(tab.Rows(i)(0)) * TimeSpan.TicksPerSecond
            Next
            ' The result can be passed to New TimeSpan(total) to get hours and minutes back.
            Return total
    End Function

    ''' <summary>
    ''' Returns the holiday entitlement stored in the employee record, or 0 when the employee or the
    ''' value is missing.
    ''' </summary>
    Public Function GetTotalHolidaysThisYear(ByVal benutzerID As Integer) As Double
        Dim tab As DataTable = sql.SqlDt(String.Format("SELECT Urlaub FROM Mitarbeiter WHERE BenutzerID = {0}", benutzerID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        If tab.Rows.Count > 0 Then
            If Not IsDBNull(tab.Rows(0)(0)) Then
                Return Convert.ToDouble(tab.Rows(0)(0))
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Counts the holiday days taken by one employee from 'Urlaub' stamps whose status is not 2,
    ''' returned as the raw first cell of the result.
    ''' </summary>
    Public Function GetClaimedHolidayAmount(ByVal benutzerid As Integer, ByVal startDate As String, ByVal endDate As String) As String
        Dim tab As DataTable
        ' In VB an empty string equals Nothing, so an empty date also takes the year-to-date
        ' branch below.
        If startDate <> Nothing And endDate <> Nothing Then
            Select Case CDate(startDate).DayOfWeek
                Case DayOfWeek.Sunday, DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday, DayOfWeek.Saturday
                    ' A stamp counts 1 day when it is at least as long as its time profile, or 8
                    ' hours when it has none, and 0.5 when it is shorter than 8 hours. For
                    ' example, 8 h with no profile gives 1, and 4 h gives 0.5. A 9 h stamp against
                    ' a 10 h profile meets neither case and adds nothing to the SUM.
                    tab = sql.SqlDt(String.Format("SELECT ISNULL(SUM(CASE WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) >= ISNULL(DATEDIFF(HOUR,z.von,z.bis),8) THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END ),0)as Tage FROM stempel s LEFT OUTER JOIN grund g ON (g.ID = s.Grund) LEFT OUTER JOIN Zeitprofile z ON (z.ID = s.zeitprofil)  WHERE s.BenutzerID = {0} AND g.Bezeichnung = 'Urlaub' AND s.status <> 2 AND s.datum BETWEEN '{1} 00:00:00' AND '{2} 23:59:59';", benutzerid, CDate(startDate).ToString("dd.MM.yyyy"), CDate(endDate).ToString("dd.MM.yyyy"), GetTimeProfilIDByDate(CDate(startDate), benutzerid)), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                Case Else
                    Return Nothing
            End Select
        Else
            ' Without an explicit range, the count runs from 1 January of the current year up to
            ' the start of startDate, with the dates written as yyyyMMdd.
            Dim thisYear As String = Now.Date.Year.ToString
            tab = sql.SqlDt(String.Format("Select ISNULL(SUM(CASE WHEN DATEDIFF(HOUR, s.Datum, s.Datum_End) >= ISNULL(DATEDIFF(HOUR,z.von,z.bis),8) Then 1 When DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 Then 0.5 End ),0)As Tage FROM stempel s LEFT OUTER JOIN grund g On (g.ID = s.Grund) LEFT OUTER JOIN Zeitprofile z On (z.ID = s.zeitprofil)  WHERE s.BenutzerID = {0} And g.Bezeichnung = 'Urlaub' AND s.status <> 2 AND s.datum BETWEEN '{1} 00:00:00' AND '{2} 00:00:00';", benutzerid, thisYear & "0101", CDate(startDate).ToString("yyyyMMdd")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        End If
        ' ISNULL(SUM(...),0) already turns an empty set into 0, so the DBNull checks below only
        ' guard the result shape.
        If tab.Rows.Count > 0 Then
            If Not IsDBNull(tab.Rows(0)(0)) Then
                Return tab.Rows(0)(0)
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Looks up the time profile assigned to the employee on exactly that calendar day, and returns
    ''' 0 when there is no assignment.
    ''' </summary>
    Public Function GetTimeProfilIDByDate(ByVal d8 As Date, ByVal benutzerID As Integer) As Integer
        Dim tab As DataTable = sql.SqlDt(String.Format("SELECT TOP 1 zeitprofilid FROM Zeitprofil_zuordnung z LEFT OUTER JOIN Zeitprofile p ON (p.ID = z.zeitprofilID) WHERE z.mitarbeiterID = {0} AND z.Datum = '{1}';", benutzerID, d8.ToString("yyyyMMdd")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        If tab.Rows.Count > 0 Then
            If Not String.IsNullOrEmpty(tab.Rows(0)(0)) Then
                Return tab.Rows(0)(0)
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Maps a reason label to its ID in the Grund table.
    ''' </summary>
    Public Function GetReasonID(ByVal Grund As String) As Integer
        Select Case Grund
            ' The plain clock-in/out label maps to 0 without a query, which matches the grund = 0
            ' case that GetWorkingTime counts as working time.
            Case "Ein-/Ausgestempelt"
                Return 0
            Case Else
        End Select
        ' Single quotes in the label are doubled so that the label stays one SQL string literal.
        Dim tab As DataTable = sql.SqlDt(String.Format("SELECT ID FROM Grund WHERE Bezeichnung = '{0}';", Replace(Grund, "'", "''")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        If tab.Rows.Count > 0 Then
            Return tab.Rows(0)("ID")
        Else
            ' Nothing converts to 0 for an Integer result, so an unknown label gives the same
            ' value as the plain clock-in/out label.
            Return Nothing
        End If
    End Function
End Module
