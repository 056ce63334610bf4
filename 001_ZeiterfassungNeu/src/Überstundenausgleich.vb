' Compares recorded work time with planned time for each active employee over a chosen date range,
' shows the per-day breakdown, and books and deletes compensation entries against an employee's
' balance. The date pickers, the month picker, the cut-off checkbox and the toggle all call
' InitData. InitData runs three queries into one DataSet and binds them to the master grid, to the
' nested detail view and to the employee lookup. Focusing a master row sets the lookup. The lookup
' handler then loads that employee's compensation entries and works out how many hours can still
' be booked. Inserts and deletes reload that panel by resetting the lookup's ItemIndex.
Imports System.Text
Imports log4net
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Math
Imports System.Text.RegularExpressions

Public Class Überstundenausgleich

    'Stichtag ja/ nein?
    Private boolStichtag As Boolean = True

    ''' <summary>
    ''' Detail level of GridControl1, reached through the "Einzelnachweis" relation. WithEvents lets
    ''' the summary and display-text handlers below attach to it.
    ''' </summary>
    Private WithEvents detailView As New GridView(GridControl1)
    ''' <summary>
    ''' Running total in seconds for the custom group summary. It is reset at each group's Start
    ''' step, so only one group's total is held at a time.
    ''' </summary>
    Dim intGroupSummaryValue As Integer = 0

    ''' <summary>
    ''' Assigning both pickers fires their EditValueChanged handlers, and those handlers make the
    ''' first InitData call.
    ''' </summary>
    Private Sub Überstundenausgleich_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateEdit1.DateTime = Now
        DateEdit2.DateTime = Now
    End Sub

    ''' <summary>
    ''' Logging
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Master query: one row per active employee with worked seconds (istzeit), planned seconds
    ''' (sollzeit) and their difference (dauer). Stamps count only with no reason, reason 0, or a
    ''' reason marked istarbeitszeit; open stamps run to GETDATE(). The range starts at the later of
    ''' {0} and the employee's newest stichtage date, and ends at {1} 23:59:59. The LEFT JOIN to the
    ''' plan keeps employees without a profile assignment, with sollzeit 0.
    ''' </summary>
    Private sqlQuery1 As String = "SELECT " & vbCrLf &
        vbTab & "                                X.mitarbeiterid, " & vbCrLf &
        vbTab & "                                X.Name," & vbCrLf &
        vbTab & "                                ISNULL(X.istzeit,0) as istzeit," & vbCrLf &
        vbTab & "                                ISNULL(Y.sollzeit,0) as sollzeit," & vbCrLf &
        "                                    ISNULL(X.istzeit,0) - ISNULL(Y.sollzeit,0) as 'dauer'" & vbCrLf &
        "                                FROM" & vbCrLf &
        vbTab & "                                (SELECT " & vbCrLf &
        vbTab & "                                stempel.BenutzerID as 'mitarbeiterID'," & vbCrLf &
        vbTab & "                                mitarbeiter.Vorname + ' ' + mitarbeiter.Nachname as 'Name'," & vbCrLf &
        vbTab & "                                SUM(DATEDIFF(SECOND, stempel.Datum, ISNULL(stempel.Datum_End,GETDATE()))) AS 'Istzeit'" & vbCrLf &
        "                                FROM " & vbCrLf &
        vbTab & "                                dbo.stempel stempel " & vbCrLf &
        vbTab & "                                LEFT OUTER JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) " & vbCrLf &
        vbTab & "                                LEFT JOIN dbo.grund grund ON (grund.ID = stempel.Grund) " & vbCrLf &
        "                                WHERE " & vbCrLf &
        vbTab & "                                (stempel.grund IS NULL OR stempel.grund = 0 OR grund.istarbeitszeit = 1) AND " & vbCrLf &
        vbTab & "                                stempel.sichtbar = 1 AND " & vbCrLf &
        vbTab & "                                mitarbeiter.Aktiv = 1 AND " & vbCrLf &
        vbTab & "                                stempel.Datum BETWEEN CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = stempel.BenutzerID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = stempel.BenutzerID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END AND '{1} 23:59:59' AND " & vbCrLf &
        vbTab & "                                stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) " & vbCrLf &
        "                                GROUP BY " & vbCrLf &
        vbTab & "                                stempel.BenutzerID," & vbCrLf &
        vbTab & "                                mitarbeiter.Vorname + ' ' + mitarbeiter.Nachname) X" & vbCrLf &
        vbTab & "                                LEFT JOIN (SELECT " & vbCrLf &
        vbTab & "                                z.mitarbeiterID," & vbCrLf &
        vbTab & "                                SUM(DATEDIFF(SECOND,p.von,p.bis)) AS 'Sollzeit'" & vbCrLf &
        "                                FROM " & vbCrLf &
        vbTab & "                                Zeitprofil_zuordnung z " & vbCrLf &
        vbTab & "                                JOIN Zeitprofile p ON (p.ID = z.zeitprofilID)" & vbCrLf &
        "                                WHERE " & vbCrLf &
        vbTab & "                                z.Datum BETWEEN CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = z.mitarbeiterID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = z.mitarbeiterID ORDER BY datum DESC) ELSE '{0} 00:00:00' END AND '{1} 23:59:59'" & vbCrLf &
        "                                GROUP BY " & vbCrLf &
        vbTab & "                                z.mitarbeiterID) Y ON (y.mitarbeiterID = x.mitarbeiterID);"

    ''' <summary>
    ''' Detail query: seconds per employee, status and calendar day, with every reason included and
    ''' no reason shown as 'Arbeiten'. It is ordered by day and filtered by the same cut-off range
    ''' as the master query.
    ''' </summary>
    Private sqlQuery2 As String = "SELECT" & vbCrLf &
        vbTab & "                                    m.BenutzerID AS 'mitarbeiterid'," & vbCrLf &
        vbTab & "                                    m.Vorname + ' ' + m.Nachname AS 'Name'," & vbCrLf &
        vbTab & "                                    ISNULL(g.Bezeichnung,'Arbeiten') AS 'Status'," & vbCrLf &
        vbTab & "                                    CAST(s.Datum AS DATE) AS 'Datum'," & vbCrLf &
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "SUM(DATEDIFF(SECOND, s.Datum, ISNULL(s.Datum_End,GETDATE()))) AS 'dauer'" & vbCrLf &
        "                                   FROM " & vbCrLf &
        vbTab & "                                    stempel s" & vbCrLf &
        vbTab & "                                    JOIN mitarbeiter m ON (m.BenutzerID = s.BenutzerID)" & vbCrLf &
        vbTab & "                                    LEFT JOIN grund g ON (g.ID = s.Grund)" & vbCrLf &
        "                                   WHERE " & vbCrLf &
        vbTab & "                                    m.BenutzerID > 0 AND " & vbCrLf &
        vbTab & "                                    m.Aktiv = 1 AND" & vbCrLf &
        vbTab & "                                    s.sichtbar = 1 AND " & vbCrLf &
        vbTab & "                                    s.Datum BETWEEN CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = s.BenutzerID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = s.BenutzerID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END AND '{1} 23:59:59' AND " & vbCrLf &
        vbTab & "                                    s.Datum < ISNULL(s.Datum_End,GETDATE())" & vbCrLf &
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "GROUP BY " & vbCrLf &
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "m.benutzerid," & vbCrLf &
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "m.Vorname + ' ' + m.Nachname , " & vbCrLf &
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "ISNULL(g.Bezeichnung,'Arbeiten') ," & vbCrLf &
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "CAST(s.Datum AS DATE)" & vbCrLf &
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "ORDER BY " & vbCrLf &
        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "CAST(s.Datum AS DATE) ASC;"

    ''' <summary>
    ''' Same balance as sqlQuery1, but the inner JOIN drops employees with no planned time in the
    ''' range. Without ISNULL, a missing istzeit or sollzeit gives a NULL dauer. It feeds the
    ''' lookup.
    ''' </summary>
    Private sqlQuery3 As String = "SELECT " & vbCrLf &
        "                                         X.mitarbeiterid, " & vbCrLf &
        "                                         X.Name," & vbCrLf &
        "                                            X.istzeit - Y.sollzeit as 'dauer'" & vbCrLf &
        "                                        FROM" & vbCrLf &
        "                                         (SELECT " & vbCrLf &
        "                                         stempel.BenutzerID as 'mitarbeiterID'," & vbCrLf &
        "                                         mitarbeiter.Vorname + ' ' + mitarbeiter.Nachname as 'Name'," & vbCrLf &
        "                                         SUM(DATEDIFF(SECOND, stempel.Datum, ISNULL(stempel.Datum_End,GETDATE()))) AS 'Istzeit'" & vbCrLf &
        "                                        FROM " & vbCrLf &
        "                                         dbo.stempel stempel " & vbCrLf &
        "                                         JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) " & vbCrLf &
        "                                         LEFT JOIN dbo.grund grund ON (grund.ID = stempel.Grund) " & vbCrLf &
        "                                        WHERE " & vbCrLf &
        "                                         (stempel.grund IS NULL OR stempel.grund = 0 OR grund.istarbeitszeit = 1) AND " & vbCrLf &
        "                                         stempel.sichtbar = 1 AND " & vbCrLf &
        "                                         mitarbeiter.Aktiv = 1 AND " & vbCrLf &
        "                                         stempel.Datum BETWEEN CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = stempel.BenutzerID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = stempel.BenutzerID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END AND '{1} 23:59:59' AND " & vbCrLf &
        "                                         stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) " & vbCrLf &
        "                                        GROUP BY " & vbCrLf &
        "                                         stempel.BenutzerID," & vbCrLf &
        "                                         mitarbeiter.Vorname + ' ' + mitarbeiter.Nachname) X" & vbCrLf &
        "                                         JOIN (SELECT " & vbCrLf &
        "                                         z.mitarbeiterID," & vbCrLf &
        "                                         SUM(DATEDIFF(SECOND,p.von,p.bis)) AS 'Sollzeit'" & vbCrLf &
        "                                        FROM " & vbCrLf &
        "                                         Zeitprofil_zuordnung z " & vbCrLf &
        "                                         JOIN Zeitprofile p ON (p.ID = z.zeitprofilID)" & vbCrLf &
        "                                        WHERE " & vbCrLf &
        "                                         z.Datum BETWEEN CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = z.mitarbeiterID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = z.mitarbeiterID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END AND '{1} 23:59:59'" & vbCrLf &
        "                                        GROUP BY " & vbCrLf &
        "                                         z.mitarbeiterID) Y ON (y.mitarbeiterID = x.mitarbeiterID);"

    ''' <summary>
    ''' The boolStichtag parameter shadows the field of the same name. When startdate is after
    ''' enddate, no queries run and only the refresh and column steps below execute.
    ''' </summary>
    Private Sub InitData(startdate As Date, enddate As Date, boolStichtag As Boolean, Arbeitszeit As Boolean)
        If startdate <= enddate Then
            Dim DS As New DataSet

            Dim g_sqlQuery1 As String = ""
            Dim g_sqlQuery2 As String = ""
            Dim g_sqlQuery3 As String = ""

            ' False keeps the CASE expressions, so each employee's newest stichtage date can move
            ' the start forward. True replaces them with the plain start date.
            If Not boolStichtag Then
                g_sqlQuery1 = sqlQuery1
                g_sqlQuery2 = sqlQuery2
                If Arbeitszeit Then
                    ' Inserts the working-time reason filter into the detail query only. The text
                    ' must match exactly, or Replace leaves the query unchanged.
                    g_sqlQuery2 = sqlQuery2.Replace("s.sichtbar = 1 AND", "s.sichtbar = 1 AND (g.istarbeitszeit = 1 OR s.Grund IS NULL or s.Grund = 0) AND")
                End If
                g_sqlQuery3 = sqlQuery3
            Else
                ' Each Replace needs an exact text match, including the one or two spaces after
                ' ELSE as written in the source query. Otherwise the cut-off CASE stays in the
                ' query without any error.
                g_sqlQuery1 = sqlQuery1.Replace("CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = stempel.BenutzerID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = stempel.BenutzerID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END", "'{0} 00:00:00'").Replace("CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = z.mitarbeiterID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = z.mitarbeiterID ORDER BY datum DESC) ELSE '{0} 00:00:00' END", "'{0} 00:00:00'")
                If Arbeitszeit Then
                    g_sqlQuery2 = sqlQuery2.Replace("s.sichtbar = 1 AND", "s.sichtbar = 1 AND (g.istarbeitszeit = 1 OR s.Grund IS NULL or s.Grund = 0) AND")
                    g_sqlQuery2 = g_sqlQuery2.Replace("CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = s.BenutzerID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = s.BenutzerID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END", "'{0} 00:00:00'")
                Else
                    g_sqlQuery2 = sqlQuery2.Replace("CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = s.BenutzerID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = s.BenutzerID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END", "'{0} 00:00:00'")
                End If

                g_sqlQuery3 = sqlQuery3.Replace("CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = stempel.BenutzerID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = stempel.BenutzerID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END", "'{0} 00:00:00'").Replace("CASE WHEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = z.mitarbeiterID ORDER BY datum DESC) > '{0} 00:00:00' THEN (SELECT TOP 1 datum FROM stichtage WHERE stichtage.benutzerid = z.mitarbeiterID ORDER BY datum DESC) ELSE  '{0} 00:00:00' END", "'{0} 00:00:00'")
            End If

            ' Both placeholders take yyyyMMdd strings that the SQL joins with a time part. {0}
            ' gets the day start and {1} the day end 23:59:59.
            DS.Tables.Add(sql.SqlDt(String.Format(g_sqlQuery1, startdate.ToString("yyyyMMdd"), enddate.ToString("yyyyMMdd")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art")))

            DS.Tables.Add(sql.SqlDt(String.Format(g_sqlQuery2, startdate.ToString("yyyyMMdd"), enddate.ToString("yyyyMMdd")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art")))

            ' The lookup balance always covers the first day of the current year up to yesterday,
            ' whatever range is selected. On the first day of a year, the end date falls before
            ' the start and the query returns no rows.
            DS.Tables.Add(sql.SqlDt(String.Format(g_sqlQuery3, New Date(Now.Year, 1, 1).ToString("yyyyMMdd"), New Date(Now.Year, Now.Month, Now.Day).AddDays(-1).ToString("yyyyMMdd")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art")))

            Try
                ' The relation links master and detail rows by mitarbeiterid. Adding it throws if
                ' a detail row has no master row, for example an employee whose stamps in the
                ' range all carry non-working reasons. That exception is logged, and the grid is
                ' still bound.
                DS.Relations.Clear()
                Dim PrimaryColumn As DataColumn = DS.Tables(0).Columns("mitarbeiterid")
                Dim ForeignColumn As DataColumn = DS.Tables(1).Columns("mitarbeiterid")
                DS.Relations.Add("Einzelnachweis", PrimaryColumn, ForeignColumn)
            Catch ex As Exception
                log.Error(ex.Message, ex)
            End Try


            GridControl1.DataSource = DS.Tables(0)
            GridControl1.ForceInitialize()
            ' The node name must equal the relation name, so that detailView is used for the
            ' "Einzelnachweis" level.
            GridControl1.LevelTree.Nodes.Add("Einzelnachweis", detailView)

            ' The columns come from the detail table's schema. The next steps hide the ID, group
            ' by day and attach the custom summary.
            detailView.PopulateColumns(DS.Tables(1))
            detailView.GroupSummary.Clear()
            detailView.OptionsBehavior.Editable = False
            detailView.OptionsBehavior.AutoExpandAllGroups = True
            detailView.ViewCaption = "Details"
            detailView.Columns("mitarbeiterid").VisibleIndex = -1
            detailView.Columns("Datum").GroupIndex = 0
            Dim gci10 As New GridGroupSummaryItem

            gci10.FieldName = "dauer"
            ' Custom summary type sends the calculation to gdView_CustomSummaryCalculate, which
            ' returns formatted text that fills {0}.
            gci10.SummaryType = DevExpress.Data.SummaryItemType.Custom
            gci10.DisplayFormat = "(Summe = {0})"
            gci10.Tag = 1
            detailView.GroupSummary.Add(gci10)

            ' Set the sort order.
            detailView.BeginSort()
            detailView.ClearSorting()
            ' Within each day group, the status rows with the most seconds come first.
            detailView.Columns("dauer").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
            detailView.EndSort()

            ' The lookup lists the rows of the year-to-yesterday query. Its value is
            ' mitarbeiterid, which the master grid's focus handler assigns.
            LookUpEdit1.Properties.DataSource = DS.Tables(2)
            LookUpEdit1.Properties.ValueMember = "mitarbeiterid"
            LookUpEdit1.Properties.DisplayMember = "Name"

            ' A compensation entry can only be dated between the first day of the current year and
            ' now.
            DateEdit3.Properties.MinValue = New Date(Now.Year, 1, 1)
            DateEdit3.Properties.MaxValue = Now
            DateEdit3.EditValue = Now

        End If
        GridControl1.RefreshDataSource()
        masterView.RefreshData()
        detailView.RefreshData()

        ' The zoom button column is added only while the master view has between one and four
        ' columns.
        If masterView.Columns.Count > 0 AndAlso masterView.Columns.Count < 5 Then
            Dim icb As New RepositoryItemButtonEdit
            icb.Buttons(0).Kind = ButtonPredefines.Glyph
            icb.Buttons(0).Image = My.Resources.zoomin_16x16
            icb.TextEditStyle = TextEditStyles.DisableTextEditor
            GridControl1.RepositoryItems.Add(icb)
            AddHandler icb.Click, AddressOf ZoomDetail
            masterView.Columns.AddVisible("Details")
            masterView.Columns("Details").MaxWidth = 60
            masterView.Columns("Details").UnboundType = DevExpress.Data.UnboundColumnType.Object
            masterView.Columns("Details").ColumnEdit = icb
            masterView.Columns("Details").OptionsColumn.AllowEdit = True
        End If
        LayoutControl1.EndUpdate()
    End Sub

    ''' <summary>
    ''' Expands the focused master row's first detail and then zooms into that detail view. Nothing
    ''' happens when the focused row isn't a master row.
    ''' </summary>
    Private Sub ZoomDetail()
        Dim grid As GridView = CType(GridControl1.FocusedView, GridView)
        If grid.IsMasterRow(grid.FocusedRowHandle) Then
            grid.SetMasterRowExpandedEx(grid.FocusedRowHandle, 0, True)
            ' Use the FocusedRowHandle property to obtain a detail level view
            Dim dv As ColumnView = CType(grid.GetDetailView(grid.FocusedRowHandle, 0), ColumnView)
            If dv IsNot Nothing Then
                dv.ZoomView()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Start, Calculate and Finalize run in order for each group, so the shared field is reset,
    ''' summed and then formatted. Example: rows of 3600 and 5400 seconds give 9000, shown as
    ''' 02:30:00.
    ''' </summary>
    Private Sub gdView_CustomSummaryCalculate(ByVal sender As Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles detailView.CustomSummaryCalculate
        Select Case e.SummaryProcess
            Case DevExpress.Data.CustomSummaryProcess.Start
                intGroupSummaryValue = 0
            Case DevExpress.Data.CustomSummaryProcess.Calculate
                intGroupSummaryValue += CInt(e.FieldValue)
            Case DevExpress.Data.CustomSummaryProcess.Finalize
                e.TotalValue = GetFormatedTimeStringFromSeconds(TimeSpan.FromSeconds(intGroupSummaryValue))
        End Select
    End Sub

    ''' <summary>
    ''' Detail durations are raw seconds, shown as hh:mm:ss with no sign.
    ''' </summary>
    Private Sub gdview_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles detailView.CustomColumnDisplayText
        If e.Column.FieldName.ToLower = "dauer" Then
            e.DisplayText = GetFormatedTimeStringFromSeconds(TimeSpan.FromSeconds(CDbl(e.Value)))
        End If
    End Sub

    ''' <summary>
    ''' Worked and planned times are shown unsigned (both branches are the same). dauer gets an
    ''' explicit sign, which GridView1_RowStyle reads.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles masterView.CustomColumnDisplayText
        Select Case True
            Case (e.Column.FieldName.ToLower = "istzeit" Or e.Column.FieldName.ToLower = "sollzeit")
                If e.Value < 0 Then
                    e.DisplayText = GetFormatedTimeStringFromSeconds(TimeSpan.FromSeconds(CDbl(e.Value)))
                Else
                    e.DisplayText = GetFormatedTimeStringFromSeconds(TimeSpan.FromSeconds(CDbl(e.Value)))
                End If
            ' Example: -5400 seconds shows as -01:30:00, 5400 as +01:30:00, and 0 as 00:00:00.
            Case e.Column.FieldName.ToLower = "dauer"
                e.DisplayText = GetFormatedTimeStringFromSeconds(TimeSpan.FromSeconds(CDbl(e.Value)), True)
        End Select
    End Sub

    ''' <summary>
    ''' Formats a span as hh:mm:ss. Total hours are truncated and can exceed two digits, for example
    ''' 360000 seconds gives 100:00:00. Implicit conversion turns the numbers into strings. A
    ''' negative span gets a minus sign only when appendVorzeichen is True.
    ''' </summary>
    Public Shared Function GetFormatedTimeStringFromSeconds(span As System.TimeSpan, Optional appendVorzeichen As Boolean = False) As String
        Dim strHours As String
        Dim strMinutes As String
        Dim strSeconds As String
        Dim strResult As String

        ' A span shorter than one hour can be negative while TotalHours truncates to 0. The sign
        ' test therefore uses TotalHours, which stays below zero for any negative span.
        If span.TotalHours < 0 Or span.Minutes < 0 Or span.Seconds < 0 Then
            ' negative Zeit, wir lassen nur Stunden dastehen
            strHours = CInt(Math.Truncate(Math.Abs(span.TotalHours)))
            ' Absolute values keep the minus sign out of the parts. Example: -5430 seconds gives
            ' hours 1, minutes 30 and seconds 30, so -01:30:30 with the sign flag.
            strMinutes = Convert.ToInt32(Math.Truncate(CDec(Math.Abs(span.Minutes))))
            strSeconds = Convert.ToInt32(Math.Truncate(CDec(Math.Abs(span.Seconds))))


            ' Pads single digits to two characters, so 5 becomes 05. Longer values are left as
            ' they are.
            If strHours.ToString().Length <= 1 Then
                strHours = strHours.PadLeft(2, "0"c)
            End If

            If strMinutes.ToString().Length <= 1 Then
                strMinutes = strMinutes.PadLeft(2, "0"c)
            End If

            If strSeconds.ToString().Length <= 1 Then
                strSeconds = strSeconds.PadLeft(2, "0"c)
            End If

            If appendVorzeichen Then
                strResult = String.Format("-{0}:{1}:{2}", strHours, strMinutes, strSeconds)
            Else
                strResult = String.Format("{0}:{1}:{2}", strHours, strMinutes, strSeconds)
            End If

        Else

            ' Positive branch. The parts come straight from the span, with the same truncation and
            ' padding.
            strHours = CInt(Math.Truncate(span.TotalHours))
            strMinutes = Convert.ToInt32(Math.Truncate(CDec(span.Minutes)))
            strSeconds = Convert.ToInt32(Math.Truncate(CDec(span.Seconds)))

            If strHours.ToString().Length <= 1 Then
                strHours = strHours.PadLeft(2, "0"c)
            End If

            If strMinutes.ToString().Length <= 1 Then
                strMinutes = strMinutes.PadLeft(2, "0"c)
            End If

            If strSeconds.ToString().Length <= 1 Then
                strSeconds = strSeconds.PadLeft(2, "0"c)
            End If

            If appendVorzeichen Then
                ' The padded strings are compared numerically through implicit conversion, so a
                ' zero span gets no plus sign.
                If strHours = 0 And strMinutes = 0 And strSeconds = 0 Then
                    strResult = String.Format("{0}:{1}:{2}", strHours, strMinutes, strSeconds)
                Else
                    strResult = String.Format("+{0}:{1}:{2}", strHours, strMinutes, strSeconds)
                End If
            Else
                strResult = String.Format("{0}:{1}:{2}", strHours, strMinutes, strSeconds)
            End If

        End If

        Return strResult
    End Function

    ''' <summary>
    ''' Builds wording such as "1 hrs, 30 m" from a span. A zero span returns 00:00:00.
    ''' </summary>
    Shared Function GetTimeSpanString(ts As TimeSpan) As String
        Dim ret As String

        Dim sb As New Text.StringBuilder()
        Dim first As Boolean = False
        If ts = New TimeSpan() Then
            ret = "00:00:00"

            Return ret
        Else
            ' The hour part appears only at one hour or more. The "s" is added whenever TotalHours
            ' exceeds 1.0, so 5400 seconds gives "1 hrs, 30 m" and exactly 3600 gives "1 hr".
            If ts.TotalHours >= 1.0 Then
                sb.AppendFormat("{0} hr", Math.Truncate(ts.TotalHours))

                If ts.TotalHours > 1.0 Then
                    sb.Append("s")
                End If

                first = True
            End If
            ' Only positive minutes are added. A positive span under one minute, or any negative
            ' span, therefore gives an empty string. Leftover seconds are never shown.
            If ts.Minutes > 0 Then
                If first Then
                    sb.Append(", ")
                End If
                sb.AppendFormat("{0} m", ts.Minutes)
                first = True
            End If

            ret = sb.ToString()
            Return ret
        End If


    End Function

    ''' <summary>
    ''' Colours each master row by the sign of its dauer text, as produced by
    ''' GridView1_CustomColumnDisplayText. A leading "-" gives salmon, and zero or positive gives
    ''' pale green.
    ''' </summary>
    Private Sub GridView1_RowStyle(sender As Object, e As RowStyleEventArgs) Handles masterView.RowStyle
        Dim View As GridView = CType(sender, GridView)
        ' Negative handles (group and special rows) keep their default look.
        If e.RowHandle < 0 Then Return

        If View.GetRowCellDisplayText(e.RowHandle, View.Columns("dauer")).StartsWith("-") Then
            e.Appearance.BackColor = Color.Salmon
            Return
        End If

        e.Appearance.BackColor = Color.PaleGreen
    End Sub

    ''' <summary>
    ''' Each picker bounds the other so the start can't pass the end, then the data is reloaded. The
    ''' null check skips the reload while either picker is still empty.
    ''' </summary>
    Private Sub DateEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles DateEdit1.EditValueChanged
        If DateEdit1.EditValue IsNot Nothing AndAlso DateEdit2.EditValue IsNot Nothing Then
            DateEdit2.Properties.MinValue = CDate(DateEdit1.EditValue)
            DateEdit1.Properties.MaxValue = CDate(DateEdit2.EditValue)
            InitData(CDate(DateEdit1.EditValue), CDate(DateEdit2.EditValue), boolStichtag, ToggleSwitch1.IsOn)
        End If
    End Sub

    Private Sub DateEdit2_EditValueChanged(sender As Object, e As EventArgs) Handles DateEdit2.EditValueChanged
        If DateEdit1.EditValue IsNot Nothing AndAlso DateEdit2.EditValue IsNot Nothing Then
            DateEdit1.Properties.MaxValue = CDate(DateEdit2.EditValue)
            DateEdit2.Properties.MinValue = CDate(DateEdit1.EditValue)
            InitData(CDate(DateEdit1.EditValue), CDate(DateEdit2.EditValue), boolStichtag, ToggleSwitch1.IsOn)
        End If
    End Sub

    ''' <summary>
    ''' Sets the range to the chosen month of the current year. Setting DateEdit1 and DateEdit2 each
    ''' fires a reload, and the first one pairs the new start with the old end. If that start lies
    ''' after the old end, InitData skips its queries for that call.
    ''' </summary>
    Private Sub MonthEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MonthEdit1.SelectedIndexChanged
        Select Case MonthEdit1.SelectedIndex
            Case 0 'Januar
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 1, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 1, 1))
            Case 1 'Februar
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 2, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 2, 1))
            Case 2 'März
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 3, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 3, 1))
            Case 3 'April
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 4, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 4, 1))
            Case 4 'Mai
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 5, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 5, 1))
            Case 5 'Juni
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 6, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 6, 1))
            Case 6 'Juli
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 7, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 7, 1))
            Case 7 'August
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 8, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 8, 1))
            Case 8 'September
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 9, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 9, 1))
            Case 9 'Oktober
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 10, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 10, 1))
            Case 10 'November
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 11, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 11, 1))
            Case 11 'Dezember
                DateEdit1.EditValue = FirstDayOfMonth(New DateTime(Now.Year, 12, 1))
                DateEdit2.EditValue = LastDayOfMonth(New DateTime(Now.Year, 12, 1))
        End Select
    End Sub


    Function FirstDayOfMonth(ByVal dateTime As DateTime) As DateTime
        Return New DateTime(dateTime.Year, dateTime.Month, 1)
    End Function

    ''' <summary>
    ''' Moves to the first of the next month and steps back one day, which gives day 28, 29, 30 or
    ''' 31 as the month requires.
    ''' </summary>
    Function LastDayOfMonth(ByVal dateTime As DateTime) As DateTime
        Dim firstDayOfTheMonth As New DateTime(dateTime.Year, dateTime.Month, 1)
        Return firstDayOfTheMonth.AddMonths(1).AddDays(-1)
    End Function


    ''' <summary>
    ''' Opens a portrait print preview of the whole grid, with the selected range as the header in
    ''' dd.MM.yyyy form.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim [link] As New DevExpress.XtraPrinting.PrintableComponentLink(New DevExpress.XtraPrinting.PrintingSystem())
        [link].RtfReportHeader = String.Format("Auswertungszeitraum vom {0} bis {1}.", CDate(DateEdit1.EditValue).ToString("dd.MM.yyyy"), CDate(DateEdit2.EditValue).ToString("dd.MM.yyyy"))
        [link].Component = GridControl1
        [link].Margins.Top = 59
        [link].Margins.Bottom = 59
        [link].Landscape = False
        [link].ShowPreviewDialog()
    End Sub

    ''' <summary>
    ''' The checkbox inverts the flag. Checked sets False, so InitData keeps the cut-off CASE and
    ''' each employee's newest stichtage date can shorten the range.
    ''' </summary>
    Private Sub chkStichtag_CheckedChanged(sender As Object, e As EventArgs) Handles chkStichtag.CheckedChanged
        If chkStichtag.Checked Then
            boolStichtag = False
        Else
            boolStichtag = True
        End If
        InitData(CDate(DateEdit1.EditValue), CDate(DateEdit2.EditValue), boolStichtag, ToggleSwitch1.IsOn)
    End Sub

    ''' <summary>
    ''' Loads the selected employee's compensation entries and works out the hours that may still be
    ''' booked. It does nothing when ItemIndex is -1, which the refresh trick in the booking methods
    ''' relies on.
    ''' </summary>
    Private Sub LookUpEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles LookUpEdit1.EditValueChanged
        Dim intTimeDiff As Double
        Dim intSumGB As Integer

        If LookUpEdit1.ItemIndex > -1 Then
            ' Removes the earlier delete column and its editor, detaching the handler first, so
            ' that repeated selections don't add more columns or stack click handlers.
            If GridView3.Columns.Count = 4 Then
                Dim oldEdit As RepositoryItemButtonEdit = TryCast(GridView3.Columns(3).ColumnEdit, RepositoryItemButtonEdit)
                GridView3.Columns.RemoveAt(3)
                If oldEdit IsNot Nothing Then
                    RemoveHandler oldEdit.ButtonClick, AddressOf GegenbuchungLöschen
                    GridControl2.RepositoryItems.Remove(oldEdit)
                    oldEdit.Dispose()
                End If
            End If
            Try
                Dim look As LookUpEdit = CType(sender, LookUpEdit)

                Dim datarowView As DataRowView = CType(look.Properties.GetDataSourceRowByKeyValue(look.EditValue), DataRowView)

                ' The employee ID comes from the lookup's data row, not from EditValue.
                Dim strSQLGB = String.Format("SELECT id,datum,benutzerid,dauer FROM gegenbuchung WHERE benutzerid = {0};", datarowView("mitarbeiterid"))

                Dim dt = sql.SqlDt(strSQLGB, AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                GridControl2.DataSource = Nothing
                GridControl2.DataSource = dt

                ''Löschen
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ' The delete button column is added only when entries exist. Its click handler
                    ' deletes the focused row's entry.
                    Dim icb_column2 = New RepositoryItemButtonEdit
                    icb_column2.Buttons(0).Kind = ButtonPredefines.Glyph
                    icb_column2.Buttons(0).Image = My.Resources.close_16x16
                    icb_column2.TextEditStyle = TextEditStyles.DisableTextEditor
                    GridControl2.RepositoryItems.Add(icb_column2)

                    GridView3.Columns.AddVisible("Löschen")
                    GridView3.Columns("Löschen").UnboundType = DevExpress.Data.UnboundColumnType.Object
                    GridView3.Columns("Löschen").ColumnEdit = icb_column2

                    AddHandler icb_column2.ButtonClick, AddressOf GegenbuchungLöschen
                End If


                ' Sums the stored entry durations. They are compared with whole hours below, so
                ' they count as hours.
                For intcount As Integer = 0 To dt.Rows.Count - 1
                    intSumGB += CInt(dt.Rows(intcount)("dauer"))
                Next

                ' dauer from the year-to-yesterday query, in seconds. A NULL value fails the
                ' conversion and lands in the Catch.
                intTimeDiff = TimeSpan.FromSeconds(Convert.ToDouble(datarowView("dauer").ToString())).TotalSeconds

                If Not String.IsNullOrEmpty(intTimeDiff) Then

                    Dim datespanDiff As TimeSpan

                    ' Works with the absolute value here. The sign is handled by the branch below.
                    datespanDiff = TimeSpan.FromSeconds(Math.Abs(intTimeDiff))
                    SpinEdit1.Properties.MinValue = 0

                    ' A negative balance adds the booked hours to the deficit, and booking stays
                    ' disabled. Example: -9000 seconds is 2.5 hours, floored to 2; with 1 hour
                    ' booked the label shows -3.
                    If intTimeDiff < 0 Then
                        LabelControl1.Text = String.Format("-{0}", Math.Floor(datespanDiff.TotalHours) + CDbl(intSumGB.ToString().PadLeft(2, "0")))
                        SpinEdit1.Enabled = False
                        btnAusgleichen.Enabled = False

                    Else
                        ' PadLeft then CDbl leaves the number unchanged, for example "7" becomes
                        ' "07" and then 7. Example: 45000 seconds is 12.5 hours, floored to 12;
                        ' with 3 and 4 hours booked the label shows 5.
                        LabelControl1.Text = String.Format("{0}", Math.Floor(datespanDiff.TotalHours) - CDbl(intSumGB.ToString().PadLeft(2, "0")))
                        SpinEdit1.Enabled = False
                        btnAusgleichen.Enabled = False
                        ' Booking is enabled only when whole hours remain, and the spin maximum is
                        ' capped at that remainder, for example 5.
                        If Math.Floor(datespanDiff.TotalHours) - intSumGB > 0 Then
                            SpinEdit1.Enabled = True
                            SpinEdit1.Properties.MaxValue = Math.Floor(datespanDiff.TotalHours) - intSumGB
                            btnAusgleichen.Enabled = True
                        End If

                    End If
                End If

            Catch ex As Exception
                ' Any failure here, such as a missing row or a NULL balance, disables booking and
                ' shows "-". The spin editor keeps its previous state.
                log.Error(ex.Message, ex)
                btnAusgleichen.Enabled = False
                LabelControl1.Text = "-"

            End Try

            GridControl2.RefreshDataSource()
            GridView3.RefreshData()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused compensation entry after confirmation. Resetting ItemIndex to -1 and
    ''' back fires the lookup handler again, which reloads the entries and the label.
    ''' </summary>
    Private Sub GegenbuchungLöschen()

        ' The statement is built from the focused row's id before the question is asked. Answering
        ' No discards it.
        Dim strSQL As String = String.Format("DELETE FROM gegenbuchung WHERE id = {0};", CInt(GridView3.GetFocusedRowCellValue("id")))

        If XtraMessageBox.Show("Sind Sie sicher, dass Sie die Gegenbuchung löschen möchten?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Try
                sql.SqlSET(strSQL, AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                Dim index As Integer = LookUpEdit1.ItemIndex
                LookUpEdit1.ItemIndex = -1
                LookUpEdit1.ItemIndex = index
            Catch ex As Exception
                log.Error(ex.Message, ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Books the spin value as hours for the selected employee, dated from DateEdit3, then reloads
    ''' the panel with the ItemIndex reset.
    ''' </summary>
    Private Sub btnAusgleichen_Click(sender As Object, e As EventArgs) Handles btnAusgleichen.Click
        If XtraMessageBox.Show("Sind Sie sicher, dass Sie die Gegenbuchung durchführen wollen ?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            ' The placeholders are out of order on purpose: {2} is the date, {0} the employee ID
            ' and {1} the hours, matching the column list.
            sql.SqlSET(String.Format("INSERT INTO gegenbuchung (datum,benutzerid,dauer) VALUES ('{2}',{0},{1});", LookUpEdit1.EditValue, CInt(SpinEdit1.EditValue), CDate(DateEdit3.EditValue).ToString("yyyyMMdd")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

            ' refresh
            Dim index As Integer = LookUpEdit1.ItemIndex
            LookUpEdit1.ItemIndex = -1
            LookUpEdit1.ItemIndex = index

        End If
    End Sub

    ''' <summary>
    ''' Keeps the lookup in step with the master grid. Setting EditValue fires
    ''' LookUpEdit1_EditValueChanged.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles masterView.FocusedRowChanged

        Try
            ' A row handle without a data row, such as a group row, throws here. The exception is
            ' logged and the lookup is left unchanged.
            Dim MitarbeiterID As Integer = masterView.GetDataRow(e.FocusedRowHandle).Item("mitarbeiterid")

            LookUpEdit1.EditValue = MitarbeiterID

        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

    End Sub
    Private Sub ToggleSwitch1_Toggled(sender As Object, e As System.EventArgs) Handles ToggleSwitch1.Toggled

        ' Reloads with the toggle's state, which decides whether the detail rows are limited to
        ' working-time reasons.
        InitData(CDate(DateEdit1.EditValue), CDate(DateEdit2.EditValue), boolStichtag, ToggleSwitch1.IsOn)


    End Sub
End Class
