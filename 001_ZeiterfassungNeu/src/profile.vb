' Lets a user assign colored time profiles to active employees for days picked on a DateNavigator
' calendar, and remove those assignments again. BindDataToObjects loads the profiles into a grid
' and the employees into a list box through two BindingSources. Picking an employee runs
' ColorZeitprofil, which fills strcData with that employee's assigned dates and profile colors,
' and the navigator's custom day drawing paints matching days from that array. The assign and
' delete buttons first ask DatesExistinSelection whether the selected dates already hold
' assignments, write to Zeitprofil_zuordnung with dates as yyyyMMdd strings, and then call
' ColorZeitprofil again so the calendar shows the new state. The weekend check box and the weekday
' combo box rewrite the first selected range so that only weekdays or one chosen weekday stay
' selected.
Imports System.Globalization
Imports System.Reflection
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraScheduler

Imports log4net
Imports System.Data.SqlClient


Public Class profile

    ''' <summary>
    ''' Holds the Zeitprofile and Mitarbeiter tables; BindDataToObjects replaces it with a new
    ''' DataSet on each reload instead of clearing it.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Source for the profile grid and the von/bis labels, so the labels follow the grid's focused
    ''' profile row.
    ''' </summary>
    Private ReadOnly bs1 As New BindingSource
    ''' <summary>
    ''' Source for the employee list box, whose item values are benutzerID.
    ''' </summary>
    Private ReadOnly bs2 As New BindingSource
    ''' <summary>
    ''' Adapters from the last BindDataToObjects call; each reload creates new ones on a new
    ''' connection.
    ''' </summary>
    Private da1 As SqlDataAdapter
    Private da2 As SqlDataAdapter

#Region "Variablen"
    ''' <summary>
    ''' Dates and colors of the shown employee's assignments. Nothing means no day gets custom
    ''' painting. ColorZeitprofil writes it, and the day-cell drawing handler reads it for every
    ''' cell.
    ''' </summary>
    Dim strcData() As RangeData
    Structure RangeData
        Public d8 As Date
        Public d8color As Color
    End Structure
#End Region

#Region "Instanzen"
    ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType) ' Instanz auf log4net
#End Region

#Region "Konstruktoren"
    Public Sub New()
        'Designer aufrufen
        Me.InitializeComponent()

    End Sub
#End Region

    ''' <summary>
    ''' Data and the weekday list are loaded before the navigator is moved to January 1 of the
    ''' current year. No day is colored until an employee is picked in the list.
    ''' </summary>
    Private Sub profile_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Daten aus der DB in die Objekte einbinden
        Call BindDataToObjects()

        'Daten in das Dropdown mit den Wochentagen laden
        Call LoadWeekDays()

        'selektiert den 1. Januar des aktuellen Jahres
        DateNavigator1.DateTime = New Date(Now.Year, 1, 1)


        'refreshed und zeigt nun die Änderung
        DateNavigator1.Refresh()

    End Sub


    ''' <summary>
    ''' Opens the profile dialog modally; the rebind after it closes makes newly added profiles show
    ''' in the grid.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        ' Datensätze aktualisieren
        Using frm As New AddZeitprofil
            frm.ShowDialog()
        End Using

        'Daten der Datatable aktualisieren
        Call BindDataToObjects()

    End Sub

    ''' <summary>
    ''' Loads every assignment date of one employee (the list box value, benutzerID) together with
    ''' its profile color, stores them in strcData and refreshes the navigator so
    ''' CustomDrawDayNumberCell repaints. Any failure is logged and leaves strcData as it was.
    ''' </summary>
    Public Sub ColorZeitprofil(BenutzerID As Integer)
        Try
            ' The LEFT OUTER JOIN keeps assignments whose profile row is gone; their farbe is
            ' DBNull, the color conversion in the loop then throws, and the Catch leaves the
            ' previous strcData in place.
            Dim dt = sql.SqlDt(String.Format("SELECT Zeitprofil_zuordnung.Datum, Zeitprofile.farbe FROM Zeitprofil_zuordnung LEFT OUTER JOIN Zeitprofile ON (Zeitprofile.ID = Zeitprofil_zuordnung.Zeitprofilid) WHERE MitarbeiterID = {0};", BenutzerID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            Dim listData() As RangeData

            If dt.Rows.Count > 0 Then

                ' Only the first row's Datum is checked; if it is DBNull or empty, the whole
                ' result is treated as no data.
                If Not IsDBNull(dt.Rows(0)(0)) Then

                    If Not String.IsNullOrEmpty(dt.Rows(0)(0)) Then

                        'create array
                        ReDim listData(dt.Rows.Count - 1)

                        ' The array is filled completely before it is assigned to strcData, so an
                        ' exception inside the loop never leaves a half-filled array for the
                        ' drawing handler.
                        For i = 0 To dt.Rows.Count - 1
                            listData(i).d8 = dt.Rows(i)("Datum")
                            ' farbe is stored as a 32-bit ARGB integer, the same value
                            ' GridView1_RowStyle turns into the row background.
                            listData(i).d8color = Color.FromArgb(dt.Rows(i)("farbe"))
                        Next

                        'copy array

                        strcData = listData

                        DateNavigator1.Refresh()

                    Else

                        ' Clearing strcData and refreshing removes all custom painting left from
                        ' the previously shown employee.
                        strcData = Nothing
                        DateNavigator1.Refresh()
                    End If

                Else

                    strcData = Nothing
                    DateNavigator1.Refresh()
                End If
            Else

                strcData = Nothing
                DateNavigator1.Refresh()

            End If

        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs for every visible day cell. When strcData holds the cell's date, the cell is filled
    ''' with the profile color, the day number is drawn in white, and Handled = True suppresses the
    ''' default drawing. The loop does not stop at a match, so with two entries for one date the
    ''' later color is painted last.
    ''' </summary>
    Private Sub dateNavigator1_CustomDrawDayNumberCell(sender As Object, e As DevExpress.XtraEditors.Calendar.CustomDrawDayNumberCellEventArgs) Handles DateNavigator1.CustomDrawDayNumberCell
        If strcData IsNot Nothing Then
            Dim i As Integer
            For i = 0 To strcData.Length - 1
                If Not String.IsNullOrEmpty(strcData(i).d8) Or String.IsNullOrEmpty(strcData(i).d8color.ToArgb) Then
                    If e.[Date] = strcData(i).d8 Then
                        Using brush As New SolidBrush(strcData(i).d8color)
                            e.Graphics.FillRectangle(brush, e.Bounds)
                        End Using
                        e.Graphics.DrawString(e.[Date].Day.ToString(), e.Style.Font, Brushes.White, e.Bounds)
                        e.Handled = True
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Forces single selection so the loop colors the calendar for exactly one employee;
    ''' GetItemValue returns the benutzerID set as ValueMember.
    ''' </summary>
    Private Sub ListBoxControl1_SelectedValueChanged(sender As Object, e As EventArgs) Handles lstMitarbeiter.SelectedValueChanged

        lstMitarbeiter.SelectionMode = SelectionMode.One

        Try
            For Each I In lstMitarbeiter.SelectedIndices
                Call ColorZeitprofil(lstMitarbeiter.GetItemValue(I))
            Next
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Assigns the focused grid profile to every date selected in the navigator for the selected
    ''' employee. If any selected date already has an assignment, the user must confirm, and all
    ''' selected dates are deleted before inserting, so each date ends with one row; without
    ''' existing rows the dates are inserted directly.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click

        'es wird ein Zeitraum angegeben 
        If Not DateNavigator1.SelectionStart = DateTime.MinValue And Not DateNavigator1.SelectionEnd = DateTime.MinValue Then

            'feststellen, welche Zeitprofil ausgewählt ist
            Dim rowHandle1 As Integer = GridView1.FocusedRowHandle
            ' ID of the focused profile row; with no focused row this is Nothing and the flow ends
            ' in the "no profile" message below.
            Dim ZeitprofilID As Object = GridView1.GetRowCellValue(rowHandle1, "ID")

            'Wenn eine ZeitprofilID gefunden wurde
            If (ZeitprofilID <> Nothing) Then

                'ichunterscheide nun ob der User einen Zeitraum mehrere Monate selektiert hat, oder doch nur einzelne Daten
                If lstMitarbeiter.Text = Nothing Then
                    'nach außen hin wird eine Ausgabe gemacht
                    DevExpress.XtraEditors.XtraMessageBox.Show("Sie haben keinen Mitarbeiter ausgewählt. Bitte wählen Sie einen Mitarbeiter aus, bevor Sie das Zeitprofil zuweisen.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    'die Selektion der einzelnen Tage
                    Dim RowHandle As Integer() = GridView1.GetSelectedRows()

                    ' Both IDs are kept as strings because they go unquoted into the INSERT text
                    ' as numbers.
                    Dim profilid As String = CType(ZeitprofilID, String)
                    'MitarbeiterID  lstMitarbeiter.GetItemValue
                    Dim mitarbeiterid As String = CType(lstMitarbeiter.GetItemValue(lstMitarbeiter.SelectedIndex), String)

                    'prüfen ob für den selektierten Zeitraum bereits Zeitprofile zugewiesen sind.
                    If DatesExistinSelection(DateNavigator1.Selection, CInt(mitarbeiterid)) Then
                        'Zeitprofile überschreiben ?
                        If MessageBox.Show("In dem von Ihnen ausgewählten Zeitraum sind bereits Zeitprofile zugeordnet. Die bereits zugeordneten Zeitprofile werden hierbei überschrieben. Möchten Sie fortfahren ?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                            'überschreiben
                            Dim dates As New List(Of Date)
                            ' The selection is copied into an array for DeleteZeitprofilZuweisung,
                            ' which checks the navigator's own selection once more before
                            ' deleting.
                            For Each selectvalue As Date In DateNavigator1.Selection
                                dates.Add(selectvalue)
                            Next
                            Call DeleteZeitprofilZuweisung(dates.ToArray(), mitarbeiterid)

                            'erstellen
                            For i As Integer = 0 To DateNavigator1.Selection.Count - 1

                                'hier benenötige ich nun eine Insert möglichkeit für jedes element welches selected ist von datenav1

                                sql.SqlSET(String.Format("INSERT INTO Zeitprofil_zuordnung (zeitprofilid,mitarbeiterid,datum) VALUES ({0},{1},'{2}');", profilid, mitarbeiterid, DateNavigator1.Selection(i).ToString("yyyyMMdd", CultureInfo.InvariantCulture)), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                            Next
                            DevExpress.XtraEditors.XtraMessageBox.Show("Operation erfolgreich. Die Zuweisungen der Zeitprofile war erfolgreich.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            '## Neu Laden
                            Zeiterfassung.Ressourcenverwaltung1.start()
                        Else
                            'nicht überschreiben
                            DevExpress.XtraEditors.XtraMessageBox.Show("Die Operation wurde abgebrochen.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    Else
                        'erstellen
                        Try
                            ' One INSERT per selected date; if one fails, rows inserted before it
                            ' stay in the table and the error message is shown.
                            For i As Integer = 0 To DateNavigator1.Selection.Count - 1


                                'hier benenötige ich nun eine Insert möglichkeit für jedes element welches selected ist von datenav1
                                sql.SqlSET(String.Format("INSERT INTO Zeitprofil_zuordnung (zeitprofilid,mitarbeiterid,datum) VALUES ({0},{1},'{2}');", profilid, mitarbeiterid, DateNavigator1.Selection(i).ToString("yyyyMMdd", CultureInfo.InvariantCulture)), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                            Next
                            DevExpress.XtraEditors.XtraMessageBox.Show("Operation erfolgreich. Die Zuweisungen der Zeitprofile war erfolgreich.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            '## neu laden
                            Zeiterfassung.Ressourcenverwaltung1.start()
                        Catch ex As Exception
                            log.Error(ex.Message, ex)
                            DevExpress.XtraEditors.XtraMessageBox.Show("Operation nicht erfolgreich. Es ist ein Fehler beim Einfügen der Zeitprofilzuweisung aufgetreten.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                    End If
                End If

            Else 'Entweder ist eine Fehler IN der Datenbank oder es gibts keine Einträge
                DevExpress.XtraEditors.XtraMessageBox.Show("Sie haben keinen Zeitprofil ausgewählt. Bitte wählen Sie einen Zeitprofil aus, bevor Sie ein Zeitprofil zuweisen.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Sie haben keinen Zeitraum ausgewählt. Bitte wählen Sie ein Zeitraum aus, bevor Sie ein Zeitprofil zuweisen.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Recolors the calendar after every outcome, including the validation messages, so it
        ' matches the database.
        Call ColorZeitprofil(lstMitarbeiter.SelectedValue)
    End Sub
    ''' <summary>
    ''' Applies the weekend filter when the box becomes checked; unchecking does not bring back
    ''' removed weekend days.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged

        'RemoveSelectedWeekends() prüft ob nach kommenden Arbeitstagen gesucht werden soll

        If CheckEdit1.Checked = True Then
            Call RemoveSelectedWeekends()
        End If
    End Sub

    ''' <summary>
    ''' Fires whenever the navigator gains or loses mouse capture, as around a click or drag, so the
    ''' filter is applied again to each new selection while the box is checked.
    ''' </summary>
    Private Sub DateNavigator1_MouseCaptureChanged(sender As Object, e As EventArgs) Handles DateNavigator1.MouseCaptureChanged

        'der DN prüft bei jedem Click nun ob auch überprüft werden soll

        If CheckEdit1.Checked = True Then
            Call RemoveSelectedWeekends()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected employee's assignments on the selected dates after confirmation.
    ''' SelectedValue &gt; 0 works as the employee check because BindDataToObjects loads only
    ''' employees with benutzerid &gt; 0.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click

        'prüfen ob ein Mitarbeiter selektiert ist
        If lstMitarbeiter.SelectedValue > 0 Then

            'prüfen ob Zeitraum selektiert ist
            If DateNavigator1.Selection.Count > 0 Then

                If DatesExistinSelection(DateNavigator1.Selection, CInt(lstMitarbeiter.SelectedValue)) Then

                    If DevExpress.XtraEditors.XtraMessageBox.Show("Sind Sie sicher, dass Sie die Zeitrofilzuweisung für den gewählten Zeitraum löschen wollen ?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim dates As New List(Of Date)
                        For Each selectvalue As Date In DateNavigator1.Selection
                            dates.Add(selectvalue)
                        Next
                        ' DeleteZeitprofilZuweisung repeats the employee, range and existence
                        ' checks before running its DELETE.
                        Call DeleteZeitprofilZuweisung(dates.ToArray(), lstMitarbeiter.SelectedValue)

                        DevExpress.XtraEditors.XtraMessageBox.Show("Operation erfolgreich. Die Zuweisungen der Zeitprofile wurde erfolgreich gelöscht.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show("In dem von Ihnen gewählten Zeitraum sind keine Zeitprofile zugewiesen. Bitte wählen Sie einen Zeitraum, dem auch Zeitprofile zugeordnet sind.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Sie haben keinen Zeitraum ausgewählt. Bitte wählen Sie zuerst ein Zeitraum aus.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Sie haben keinen Mitarbeiter ausgewählt. Bitte wählen Sie zuerst einen Mitarbeiter aus.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Call ColorZeitprofil(lstMitarbeiter.SelectedValue)

    End Sub

#Region "Functions"
    ''' <summary>
    ''' Keeps only Monday to Friday of the first selected range. The range is removed and each
    ''' weekday inside it is added back as a single-day selection; BeginUpdate and EndUpdate hold
    ''' back redrawing until all days are added.
    ''' </summary>
    Private Sub RemoveSelectedWeekends()
        ' Without a selected range there is nothing to filter.
        If DateNavigator1.SelectedRanges.Count = 0 Then Exit Sub
        DateNavigator1.BeginUpdate()
        ' Only the first selected range is filtered. The copy keeps its bounds after RemoveAt(0).
        Dim displayRanges As List(Of DateRange) = DateNavigator1.SelectedRanges.ToList()
        DateNavigator1.SelectedRanges.RemoveAt(0)
        Dim date0 As DateTime = displayRanges(0).StartDate
        ' Walks day by day from StartDate until EndDate is reached; Contains decides which visited
        ' days belong to the range.
        Do While date0 <> displayRanges(0).EndDate
            If displayRanges(0).Contains(date0) AndAlso Not (date0.DayOfWeek = DayOfWeek.Sunday Or date0.DayOfWeek = DayOfWeek.Saturday) Then
                DateNavigator1.AddSelection(date0)
            End If
            date0 = date0.AddDays(1)
        Loop

        DateNavigator1.Refresh()
        DateNavigator1.EndUpdate()
    End Sub


    ''' <summary>
    ''' Deletes the employee's assignments on the given dates in one statement. The existence check
    ''' reads the navigator's current selection rather than the dates argument; both callers build
    ''' dates from that same selection. Failures are logged and shown, not rethrown.
    ''' </summary>
    Private Sub DeleteZeitprofilZuweisung(dates As Date(), mitarbeiterid As Integer)

        If dates.Count > 0 Then 'prüft ob ein zeitraum selektiert ist

            If mitarbeiterid > 0 Then ' prüft ob ein Mitarbeiter selektiert ist

                If DatesExistinSelection(DateNavigator1.Selection, mitarbeiterid) Then 'zunächst prüfn ob für den Zeitraum eine Zuweisung vorhanden ist.

                    Try
                        ' Dates are joined as quoted yyyyMMdd strings, the same form the
                        ' insert and the existence check use.
                        sql.SqlSET(String.Format("DELETE FROM Zeitprofil_zuordnung WHERE mitarbeiterID ={0} AND Datum IN ('{1}');", mitarbeiterid, String.Join("','", Array.ConvertAll(dates, Function(d) d.ToString("yyyyMMdd", CultureInfo.InvariantCulture)))), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                    Catch ex As Exception
                        log.Error(ex.Message, ex)
                        DevExpress.XtraEditors.XtraMessageBox.Show("Operation nicht erfolgreich. Es ist ein Fehler beim Löschen der Zeitprofilzuweisung aufgetreten.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    MessageBox.Show("In dem von Ihnen gewählten Zeitraum sind keine Zeitprofile zugewiesen. Bitte wählen Sie einen Zeitraum, dem auch Zeitprofile zugeordnet sind.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Sie haben keinen Mitarbeiter ausgewählt. Bitte wählen Sie zuerst einen Mitarbeiter aus.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Sie haben keinen Zeitraum ausgewählt. Bitte wählen Sie zuerst ein Zeitraum aus.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Reloads both tables and rebinds every control. Old bindings and list items are removed
    ''' first, because adding a second binding for a label's Text property would throw.
    ''' </summary>
    Private Sub BindDataToObjects()

        ' zuerst bereinigen
        ds = New DataSet
        Me.lstMitarbeiter.Items.Clear()
        GridControl1.DataSource = Nothing
        LabelControl1.DataBindings.Clear()
        LabelControl2.DataBindings.Clear()

        ' Only DB_Connectionstring is read here; unlike the sql helper calls, DB_Art is not used,
        ' so this load always goes through SqlClient.
        Dim connection As New SqlConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"))

        Try
            ' Fill would open and close a closed connection itself; opening it once lets both
            ' fills share one open connection.
            connection.Open()

            'Zeitprofile -> Datatable 1
            da1 = New SqlDataAdapter("SELECT ID,Bezeichnung, CAST(von AS time) as 'von',CAST(bis AS time) as 'bis',farbe FROM Zeitprofile;", connection)

            'Mitarbeiter -> Datatable 2
            da2 = New SqlDataAdapter("SELECT m.id, m.benutzerID, m.vorname, m.nachname, m.vorname + ' ' + m.nachname as 'Name', m.winusername, m.email, m.Aktiv, m.rechte, m.Bild, m.urlaub, m.gruppe FROM Mitarbeiter m WHERE m.benutzerid > 0 and m.aktiv = 1;", connection)

            ds = New DataSet
            ' The table names given to Fill are the keys the BindingSources look up below.
            da1.Fill(ds, "Zeitprofile")
            da2.Fill(ds, "Mitarbeiter")

            connection.Close()

        Catch ex As Exception
            log.Error(ex.Message, ex)
            connection.Close()
        End Try


        'Bindesource 1 repräsentiert die Zeitprofile
        bs1.DataSource = ds.Tables("Zeitprofile")

        'Bindesource 2 repräsentiert die aktuell verfügbaren Mitarbeiter 
        bs2.DataSource = ds.Tables("Mitarbeiter")

        'ausgewähltes Zeitprofil wird den Beginn und Ende über die Labels dargestellt
        LabelControl1.DataBindings.Add(New Binding("text", bs1, "von"))
        ' Because GridControl1 also binds to bs1, moving the focused grid row moves bs1's
        ' position, and the labels show that profile's von and bis times.
        LabelControl2.DataBindings.Add(New Binding("text", bs1, "bis"))

        'die Listbox 1 repräsentiert die Mitarbeiter
        lstMitarbeiter.ValueMember = "benutzerID"
        ' benutzerID as ValueMember is the ID that ColorZeitprofil and the assignment rows use as
        ' MitarbeiterID.
        lstMitarbeiter.DisplayMember = "Name"
        lstMitarbeiter.DataSource = bs2

        GridControl1.DataSource = bs1
        lstMitarbeiter.Refresh()

    End Sub

    ''' <summary>
    ''' Reports whether any Zeitprofil_zuordnung row exists for the employee on at least one of the
    ''' given dates. The dates become a quoted yyyyMMdd list for IN. A query error is logged and
    ''' counts as no rows, which sends SimpleButton2 down the insert-only path and makes
    ''' SimpleButton3 report that nothing is assigned.
    ''' </summary>
    Private Function DatesExistinSelection(d8collection As DatesCollection, mitrbeiterid As Integer) As Boolean
        Dim d8List As New List(Of Date)
        For Each d8 As Date In d8collection
            d8List.Add(d8)
        Next

        Try

            Dim exist = sql.SqlDt(String.Format("SELECT * FROM Zeitprofil_zuordnung WHERE mitarbeiterID = {0} AND Datum IN ('{1}');", mitrbeiterid, String.Join("','", d8List.ConvertAll(Function(d) d.ToString("yyyyMMdd", CultureInfo.InvariantCulture)))), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

            If exist.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            log.Error(ex.Message, ex)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fills the weekday combo starting with Montag; this index order is what
    ''' ComboBoxEdit1_SelectedIndexChanged converts to DayOfWeek.
    ''' </summary>
    Private Sub LoadWeekDays()
        ComboBoxEdit1.Properties.Items.Clear()
        Dim items As String() = New String() {"Montag", "Dienstag", "Mittwoch", "Donnerstag", "Freitag", "Samstag", "Sonntag"}
        ComboBoxEdit1.Properties.Items.AddRange(items) 'hinzufügen
    End Sub
#End Region

    ''' <summary>
    ''' Reduces the first selected range to the days of the chosen weekday, each added back as a
    ''' single-day selection, with redrawing held back until all are added.
    ''' </summary>
    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        DateNavigator1.BeginUpdate()
        Dim displayRanges As List(Of DateRange) = DateNavigator1.SelectedRanges.ToList()
        DateNavigator1.SelectedRanges.RemoveAt(0)
        Dim date0 As DateTime = displayRanges(0).StartDate
        ' Index 0 is Montag: (0 + 1) Mod 7 = 1 = DayOfWeek.Monday; index 6 is Sonntag: (6 + 1) Mod
        ' 7 = 0 = DayOfWeek.Sunday.
        Dim weekday As DayOfWeek = CType((ComboBoxEdit1.SelectedIndex + 1) Mod 7, DayOfWeek)
        Do While date0 <> displayRanges(0).EndDate
            If date0.DayOfWeek = weekday Then
                DateNavigator1.AddSelection(date0)
            End If
            date0 = date0.AddDays(1)
        Loop
        DateNavigator1.Refresh()
        DateNavigator1.EndUpdate()
    End Sub

    ''' <summary>
    ''' Colors each profile row with its farbe value. Negative row handles, used for group and
    ''' special rows, are skipped. The display text is converted with CInt, so farbe has to display
    ''' as a plain integer.
    ''' </summary>
    Private Sub GridView1_RowStyle(sender As Object, e As RowStyleEventArgs) Handles GridView1.RowStyle
        Dim View As GridView = CType(sender, GridView)
        If e.RowHandle >= 0 Then
            Dim value As Integer = CInt(View.GetRowCellDisplayText(e.RowHandle, View.Columns("farbe")))
            e.Appearance.BackColor = System.Drawing.Color.FromArgb(value)
        End If
    End Sub

End Class
