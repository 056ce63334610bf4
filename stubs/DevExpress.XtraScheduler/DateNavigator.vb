' Stand-in for the DevExpress XtraScheduler DateNavigator: a month calendar control drawn here
' (as many months as fit), with range / multi-day selection, custom day-cell drawing and an
' optional link to a SchedulerControl (the selection sets the days the scheduler shows).
Namespace DevExpress.XtraScheduler

    Public Class DateNavigatorHitInfo
        Public Property HitDate As Date
    End Class

    Public Class DateNavigator
        Inherits Control
        Implements ISupportInitialize
        Public Event CustomDrawDayNumberCell As EventHandler(Of DevExpress.XtraEditors.Calendar.CustomDrawDayNumberCellEventArgs)

        Private _first As Date = New Date(Date.Today.Year, Date.Today.Month, 1)
        Private _scheduler As SchedulerControl
        Private _update, _syncing As Integer
        Private _anchor As Date?
        Private ReadOnly _cells As New List(Of KeyValuePair(Of Rectangle, Date))
        Private _prev, _next As Rectangle
        Private ReadOnly _style As New DevExpress.Utils.AppearanceObject

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            AddHandler SelectedRanges.Changed, Sub() SelectionChanged()
        End Sub

        Public ReadOnly Property CalendarTimeProperties As New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        ''' <summary>
        ''' CellPadding is stored but never read when painting in this stub, so cell spacing depends
        ''' only on the control size, whereas the DevExpress navigator pads its day cells with it.
        ''' </summary>
        Public Property CellPadding As Padding
        Public Property FirstDayOfWeek As DayOfWeek = DayOfWeek.Monday
        Public Property HighlightHolidays As Boolean = True
        Public Property SelectionMode As DevExpress.XtraEditors.Repository.CalendarSelectionMode = DevExpress.XtraEditors.Repository.CalendarSelectionMode.Multiple
        Public Property ShowWeekNumbers As Boolean = True
        ''' <summary>
        ''' No Today button is drawn in this stub, whatever ShowTodayButton holds; the DevExpress
        ''' navigator shows one when it is True.
        ''' </summary>
        Public Property ShowTodayButton As Boolean = True
        ''' <summary>
        ''' AllowAnimatedContentChange and StyleController are ignored here, so month changes are
        ''' never animated and the appearance does not come from a style controller as it does in
        ''' DevExpress.
        ''' </summary>
        Public Property AllowAnimatedContentChange As Boolean
        Public Property StyleController As Object
        Public ReadOnly Property SelectedRanges As New DateRangeCollection


        Public Property SchedulerControl As SchedulerControl
            Get
                Return _scheduler
            End Get
            Set(value As SchedulerControl)
                If _scheduler IsNot Nothing Then RemoveHandler _scheduler.VisibleIntervalChanged, AddressOf SchedulerChanged
                _scheduler = value
                If value IsNot Nothing Then AddHandler value.VisibleIntervalChanged, AddressOf SchedulerChanged
            End Set
        End Property

        ''' <summary>Setting it selects that single day and shows its month.</summary>
        Public Property DateTime As Date
            Get
                Return If(SelectionStart = Date.MinValue, Date.Today, SelectionStart)
            End Get
            Set(value As Date)
                _first = New Date(value.Year, value.Month, 1)
                SetSelection(value.Date, value.Date)
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return DateTime
            End Get
            Set(value As Object)
                If TypeOf value Is Date Then DateTime = value
            End Set
        End Property

        ''' <summary>Every selected day, in order.</summary>
        Public ReadOnly Property Selection As DatesCollection
            Get
                Dim r As New SortedSet(Of Date)
                For Each dr In SelectedRanges
                    Dim d = dr.StartDate.Date
                    While d < dr.EndDate
                        r.Add(d) : d = d.AddDays(1)
                    End While
                    If dr.EndDate <= dr.StartDate Then r.Add(dr.StartDate.Date)
                Next
                Dim dc As New DatesCollection
                dc.AddRange(r)
                Return dc
            End Get
        End Property
        Public ReadOnly Property SelectionStart As Date
            Get
                Dim s = Selection
                Return If(s.Count = 0, Date.MinValue, s(0))
            End Get
        End Property
        Public ReadOnly Property SelectionEnd As Date
            Get
                Dim s = Selection
                Return If(s.Count = 0, Date.MinValue, s(s.Count - 1))
            End Get
        End Property

        Public Sub AddSelection(d As Date)
            SelectedRanges.Add(New DateRange(d.Date, d.Date.AddDays(1)))
        End Sub
        Private Sub SetSelection(a As Date, b As Date)
            _update += 1
            SelectedRanges.Clear()
            SelectedRanges.Add(New DateRange(If(a < b, a, b), If(a < b, b, a).AddDays(1)))
            _update -= 1
            SelectionChanged()
        End Sub
        Public Sub BeginUpdate()
            _update += 1
        End Sub
        Public Sub EndUpdate()
            _update = Math.Max(0, _update - 1)
            SelectionChanged()
        End Sub
        Friend Sub SelectionChanged()
            If _update > 0 Then Return
            Invalidate()
            If _scheduler IsNot Nothing AndAlso _syncing = 0 AndAlso _anchor Is Nothing Then
                Dim s = Selection
                If s.Count = 0 Then Return
                _syncing += 1
                _scheduler.ShowDays(s(0), (s(s.Count - 1) - s(0)).Days + 1)
                _syncing -= 1
            End If
        End Sub
        Private Sub SchedulerChanged(sender As Object, e As EventArgs)
            If _syncing > 0 Then Return
            Dim iv = _scheduler.ActiveView.GetVisibleIntervals()
            _syncing += 1
            _first = New Date(_scheduler.Start.Year, _scheduler.Start.Month, 1)
            SetSelection(iv.Start, iv.End.AddDays(-1))
            _syncing -= 1
        End Sub

        Public Function GetStartDate() As Date
            Return GridStart(_first)
        End Function
        Public Function GetHitInfo(e As EventArgs) As DateNavigatorHitInfo
            Dim p = If(TypeOf e Is MouseEventArgs, DirectCast(e, MouseEventArgs).Location, PointToClient(MousePosition))
            Return GetHitInfo(p)
        End Function
        Public Function GetHitInfo(p As Point) As DateNavigatorHitInfo
            Return New DateNavigatorHitInfo With {.HitDate = _cells.FirstOrDefault(Function(c) c.Key.Contains(p)).Value}
        End Function

        Private Function GridStart(month As Date) As Date
            Return month.AddDays(-((month.DayOfWeek - FirstDayOfWeek + 7) Mod 7))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            _cells.Clear()
            Dim lh = Font.Height, wk = If(ShowWeekNumbers, 1, 0)
            Dim mx = Math.Max(1, Width \ ((7 + wk) * 26 + 8)), my = Math.Max(1, Height \ (8 * (lh + 6) + 8))
            Dim bw = Width \ mx, bh = Height \ my
            Dim cw = (bw - 8) \ (7 + wk), ch = (bh - 8) \ 8
            Dim sel = New HashSet(Of Date)(Selection)
            _style.Font = Font : _style.ForeColor = ForeColor
            Using bold As New Font(Font, FontStyle.Bold)
                For m = 0 To mx * my - 1
                    Dim month = _first.AddMonths(m)
                    Dim ox = (m Mod mx) * bw + 4, oy = (m \ mx) * bh + 4
                    Dim title As New Rectangle(ox, oy, cw * (7 + wk), ch)
                    g.FillRectangle(SystemBrushes.Control, title)
                    TextRenderer.DrawText(g, month.ToString("MMMM yyyy"), bold, title, ForeColor)
                    If m = 0 Then _prev = New Rectangle(ox, oy, ch, ch) : TextRenderer.DrawText(g, "<", bold, _prev, ForeColor)
                    If m = mx - 1 Then _next = New Rectangle(title.Right - ch, oy, ch, ch) : TextRenderer.DrawText(g, ">", bold, _next, ForeColor)
                    For c = 0 To 6
                        Dim dn = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetShortestDayName(CType((FirstDayOfWeek + c) Mod 7, DayOfWeek))
                        TextRenderer.DrawText(g, dn, Font, New Rectangle(ox + (c + wk) * cw, oy + ch, cw, ch), Color.DimGray)
                    Next
                    Dim d = GridStart(month)
                    For r = 0 To 5
                        If wk = 1 AndAlso (d.Month = month.Month OrElse d.AddDays(6).Month = month.Month) Then TextRenderer.DrawText(g, Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(d, Globalization.CalendarWeekRule.FirstFourDayWeek, FirstDayOfWeek).ToString(), Font, New Rectangle(ox, oy + (r + 2) * ch, cw, ch), Color.Gray)
                        For c = 0 To 6
                            Dim cell As New Rectangle(ox + (c + wk) * cw, oy + (r + 2) * ch, cw, ch)
                            If d.Month = month.Month Then
                                _cells.Add(New KeyValuePair(Of Rectangle, Date)(cell, d))
                                DrawCell(g, cell, d, sel.Contains(d))
                            End If
                            d = d.AddDays(1)
                        Next
                    Next
                Next
            End Using
        End Sub

        Private Sub DrawCell(g As Graphics, cell As Rectangle, d As Date, selected As Boolean)
            Dim e As New DevExpress.XtraEditors.Calendar.CustomDrawDayNumberCellEventArgs(g, d, cell, _style, selected)
            RaiseEvent CustomDrawDayNumberCell(Me, e)
            If e.Handled Then Return
            If selected Then g.FillRectangle(SystemBrushes.Highlight, cell)
            If d = Date.Today Then g.DrawRectangle(Pens.SteelBlue, cell.X, cell.Y, cell.Width - 1, cell.Height - 1)
            Dim fc = If(selected, SystemColors.HighlightText, If(HighlightHolidays AndAlso (d.DayOfWeek = DayOfWeek.Saturday OrElse d.DayOfWeek = DayOfWeek.Sunday OrElse _scheduler?.WorkDays.HolidayOf(d) IsNot Nothing), Color.Firebrick, ForeColor))
            TextRenderer.DrawText(g, d.Day.ToString(), Font, cell, fc)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            If _prev.Contains(e.Location) Then _first = _first.AddMonths(-1) : Invalidate() : Return
            If _next.Contains(e.Location) Then _first = _first.AddMonths(1) : Invalidate() : Return
            Dim d = GetHitInfo(e.Location).HitDate
            If d = Date.MinValue Then Return
            If (ModifierKeys And Keys.Control) = Keys.Control AndAlso SelectionMode <> DevExpress.XtraEditors.Repository.CalendarSelectionMode.Single Then
                AddSelection(d)
            Else
                _anchor = d
                Capture = True
                SetSelection(d, d)
            End If
        End Sub
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _anchor Is Nothing OrElse SelectionMode = DevExpress.XtraEditors.Repository.CalendarSelectionMode.Single Then Return
            Dim d = GetHitInfo(e.Location).HitDate
            If d <> Date.MinValue Then SetSelection(_anchor.Value, d)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If _anchor IsNot Nothing Then
                _anchor = Nothing
                SelectionChanged()
            End If
            Capture = False
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so settings made between them take effect
        ''' at once instead of being deferred until EndInit as the DevExpress control does.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
