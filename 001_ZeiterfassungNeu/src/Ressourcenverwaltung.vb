' Shows, per calendar day, how many active employees have a time-profile assignment, and lists who
' is assigned or not for a chosen day. start loads a count per date into
' _lstMitarbeiterCountbyDate and the total of active employees into _mitarbeitergesamt, then fills
' both list boxes. The calendar's custom draw reads that shared dictionary and total to colour
' each day number. A click on a day sets _hitdate and refills lists and labels, and the button
' reloads everything after the Profile dialog. start must run before drawing, or no day has a
' count and the total is 0.
Imports System.ComponentModel
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Public Class Ressourcenverwaltung
    Private _mitarbeiteranwesendProzent As Integer
    Private _mitarbeitergesamt As Integer = 0
    Private _verfuegbareMitarbeiter As Integer
    ''' <summary>
    ''' Keys come from CONVERT(date, ...), so they are midnight dates matched against the calendar
    ''' cell's e.Date.
    ''' </summary>
    Private _lstMitarbeiterCountbyDate As New Dictionary(Of DateTime, Integer)
    Private _hitdate As Date = Now()
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Ressourcenverwaltung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        start()
    End Sub

    Sub start()
        _lstMitarbeiterCountbyDate.Clear()
        Dim dt = sql.SqlDt("SELECT CONVERT(date,zz.Datum) as Datum,(COUNT(zz.mitarbeiterID)) as 'Anzahl Mitarbeiter' FROM Zeitprofil_zuordnung zz LEFT JOIN mitarbeiter m ON (m.BenutzerID = zz.mitarbeiterID) where m.Aktiv = 1 GROUP BY zz.Datum ORDER BY zz.datum desc;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        Try
            For Each dr As DataRow In dt.Rows
                ' A duplicate date key makes Add throw. The catch logs and start ends early,
                ' keeping only the rows added so far and leaving the list boxes and total
                ' unchanged.
                _lstMitarbeiterCountbyDate.Add(dr(0), dr(1))
            Next
        Catch ex As Exception
            log.Error(ex.Message, ex)
            Exit Sub
        End Try
        Dim dt2 As DataTable = GetDatatable()

        ' The total and the start date are updated only when both queries returned rows and their
        ' first cells are non-empty. _hitdate then becomes the first date the navigator shows.
        If (Not dt Is Nothing) AndAlso (Not dt2 Is Nothing) AndAlso dt.Rows.Count > 0 AndAlso dt2.Rows.Count > 0 AndAlso (Not String.IsNullOrEmpty(dt.Rows(0).Item(0).ToString)) AndAlso Not String.IsNullOrEmpty(dt2.Rows(0).Item(0).ToString) Then
            _mitarbeitergesamt = dt2.Rows.Count
            _hitdate = DateNavigator1.GetStartDate
            ListboxenFuellen()
        End If

    End Sub

    Private Sub ListboxenFuellen()
        'delete listboxen
        ListBoxControl1.Items.Clear()
        ListBoxControl2.Items.Clear()

        ' Comparing a Date with Nothing tests for the default Date value.
        If _hitdate = Nothing Then
            Exit Sub
        End If

        Dim dt As DataTable = GetDatatable(_hitdate)
        Dim dt2 As DataTable = GetDatatable()

        ' If nobody is assigned on _hitdate, dt is empty and this block is skipped, so both list
        ' boxes stay empty.
        If (Not dt Is Nothing) AndAlso (Not dt2 Is Nothing) AndAlso dt.Rows.Count > 0 AndAlso dt2.Rows.Count > 0 AndAlso (Not String.IsNullOrEmpty(dt.Rows(0).Item(0).ToString)) AndAlso Not String.IsNullOrEmpty(dt2.Rows(0).Item(0).ToString) Then
            _mitarbeitergesamt = dt2.Rows.Count
            'listbox 1 füllen (liste verfügbar)
            For index As Integer = 0 To dt.Rows.Count - 1
                ListBoxControl1.Items.Add(dt.Rows(index).Item(0).ToString)
            Next
            ' listbox 2 füllen (liste nicht verfügbar)

            For index As Integer = 0 To dt2.Rows.Count - 1
                ListBoxControl2.Items.Add(dt2.Rows(index).Item(0).ToString)
            Next
            'einträge die in liste 1 vorhanden sind aber noch nicht entfernt wurden entfernen
            For index As Integer = ListBoxControl2.Items.Count - 1 To 0 Step -1
                If ListBoxControl1.Items.Contains(ListBoxControl2.Items(index).ToString) Then
                    ListBoxControl2.Items.Remove(ListBoxControl2.Items(index).ToString)
                End If
            Next
        End If

    End Sub

    Private Sub dateNavigator1_CustomDrawDayNumberCell(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Calendar.CustomDrawDayNumberCellEventArgs) Handles DateNavigator1.CustomDrawDayNumberCell

        ' Days with a count get a bold number coloured by attendance percent. Other days get a
        ' regular dim gray number.
        If _lstMitarbeiterCountbyDate.ContainsKey(e.Date) Then


            Dim _BrushBackground = New SolidBrush(Color.White)
            e.Graphics.FillRectangle(_BrushBackground, e.Bounds)
            _BrushBackground.Dispose()

            Dim sf As StringFormat = New StringFormat()
            sf.LineAlignment = StringAlignment.Far
            sf.Alignment = StringAlignment.Far

            _lstMitarbeiterCountbyDate.TryGetValue(e.Date, _verfuegbareMitarbeiter)
            ' Uses the total from the last load. For example, 13 of 40 gives 33%, which is drawn
            ' red.
            _mitarbeiteranwesendProzent = Prozent(_verfuegbareMitarbeiter, _mitarbeitergesamt)
            Using fnt As New Drawing.Font(e.Style.Font.Name, e.Style.Font.Size, FontStyle.Bold)
                e.Graphics.DrawString(e.Date.Day.ToString(), fnt, getBrushByValue(_mitarbeiteranwesendProzent), e.Bounds, sf)
            End Using
            sf.Dispose()

        Else

            Dim _BrushBackground = New SolidBrush(Color.White)
            e.Graphics.FillRectangle(_BrushBackground, e.Bounds)
            _BrushBackground.Dispose()

            Dim sf As StringFormat = New StringFormat()
            sf.LineAlignment = StringAlignment.Far
            sf.Alignment = StringAlignment.Far

            Using fnt As New Drawing.Font(e.Style.Font.Name, e.Style.Font.Size, FontStyle.Regular), grayBrush As New SolidBrush(Color.DimGray)
                e.Graphics.DrawString(e.Date.Day.ToString(), fnt, grayBrush, e.Bounds, sf)
            End Using
            sf.Dispose()
        End If

        ' A selected day is painted over with the highlight colour and redrawn in the default
        ' style, so its attendance colour is not shown.
        If e.Selected Then
            'backcolor must be removed on select
            Using highlightBrush As New SolidBrush(System.Drawing.SystemColors.Highlight)
                e.Cache.FillRectangle(highlightBrush, e.Bounds)
            End Using
            e.Style.DrawString(e.Cache, e.Date.Day.ToString(), e.Bounds)
        End If
        ' Marks the cell as drawn so the control skips its own drawing.
        e.Handled = True
    End Sub

    Private Function Prozent(CurrVal As Long, MaxVal As Long) As Integer
        Prozent = 0
        Try
            ' Rounds half up. For example, 7 of 20 gives 35 + 0.5 = 35.5, and Int makes it 35.
            ' When MaxVal is 0 the division yields Infinity or NaN, the Integer conversion throws,
            ' and the catch leaves the result 0.
            Prozent = Int(CurrVal / MaxVal * 100 + 0.5)
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Function

    Private Function getBrushByValue(Value As Decimal) As Brush
        ' 0–33 is red, 34–66 orange and above 66 green. The Brushes members are shared system
        ' brushes, so callers don't dispose them.
        Select Case Value
            Case Is <= 33
                getBrushByValue = Brushes.Red
            Case Is <= 66
                getBrushByValue = Brushes.Orange
            Case Is > 66
                getBrushByValue = Brushes.Green
            Case Else
                getBrushByValue = Brushes.Gray
        End Select
        Return getBrushByValue
    End Function
    Private Function GetDatatable() As DataTable
        Dim dt As DataTable = Nothing
        Try
            ' Returns every active employee with ID above 1 as one full-name column. Its row count
            ' is used as the total.
            dt = sql.SqlDt("SELECT m.Vorname + ' ' + m.Nachname as Mitarbeitername FROM mitarbeiter m WHERE m.Aktiv = 1 AND m.ID > 1;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            Return dt
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
        Return dt

    End Function
    Private Function GetDatatable(datum As DateTime) As DataTable
        Dim dt As DataTable = Nothing
        ' Returns the names of active employees with ID above 1 who have an assignment on the
        ' given day.
        Dim strsql = String.Format("SELECT m.Vorname + ' ' + m.Nachname as Mitarbeitername  FROM Zeitprofil_zuordnung zz INNER JOIN mitarbeiter m ON (m.BenutzerID = zz.mitarbeiterID) WHERE m.Aktiv = 1 AND m.ID > 1 AND CONVERT(date,zz.Datum) = CONVERT(date,'{0}');", datum.ToString("dd.MM.yyyy"))
        Try
            dt = sql.SqlDt(strsql, AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            Return dt
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
        Return dt
    End Function

    Private Sub SetGruppenInfos(mydate As DateTime)
        ' The yyyyMMdd form is read by SQL Server the same way whatever its language setting.
        Dim dt = sql.SqlDt(String.Format("SELECT b.Bezeichnung,COUNT(m.BenutzerID) as anzahl FROM Zeitprofil_zuordnung zz LEFT OUTER JOIN Mitarbeiter m ON (m.BenutzerID = zz.mitarbeiterID) LEFT OUTER JOIN Benutzergruppen b ON (b.gruppenid = m.gruppe) WHERE m.BenutzerID > 0	AND m.Aktiv = 1 AND  zz.Datum = '{0}' GROUP BY b.Bezeichnung ORDER BY COUNT(m.BenutzerID) DESC;", mydate.ToString("yyyyMMdd")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        If (Not dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
            If (Not String.IsNullOrEmpty(dt.Rows(0).Item(0).ToString)) Then

            End If
        End If
    End Sub
    Private Sub DateNavigator1_Click(sender As Object, e As EventArgs) Handles DateNavigator1.Click
        ' HitDate is the default Date when the click did not land on a day cell, and such clicks
        ' are ignored.
        If Not DateNavigator1.GetHitInfo(e).HitDate = Nothing Then
            _hitdate = DateNavigator1.GetHitInfo(e).HitDate
            ListboxenFuellen()
            lblMitarbeitergesamt.Text = _mitarbeitergesamt
            ' Shows the assigned count with its share of the total. For example, 12 of 20 gives
            ' "12 (60%)". The absent label is the total minus that count.
            lblMitarbeiterAnwesend.Text = String.Format("{0} {1}", ListBoxControl1.ItemCount, String.Format("({0}%)", Prozent(ListBoxControl1.ItemCount, _mitarbeitergesamt)))
            lblMitarbeiterAbwesend.Text = _mitarbeitergesamt - ListBoxControl1.ItemCount
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim form As New Profile
        form.ShowDialog()
        form.Dispose()
        ' Reloads counts and total after the dialog closes, which also resets _hitdate to the
        ' first shown date. Refresh repaints the calendar with the new colours.
        start()
        DateNavigator1.Refresh()
    End Sub
End Class
