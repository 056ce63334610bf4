' Stand-in for the DevExpress XtraScheduler SchedulerControl: a WinForms control that draws the
' appointments of its storage for the visible days (one list per day), raises the events P1
' handles (edit form, popup menu, images, display text) and prints / exports them.
Namespace DevExpress.XtraScheduler
    Public Class AppointmentImageInfo
        Public Property Image As Image
    End Class
    Public Class AppointmentImageInfoCollection
        Inherits List(Of AppointmentImageInfo)
    End Class

    Public Class AppointmentFormEventArgs
        Inherits EventArgs
        Public Sub New(apt As Appointment)
            Appointment = apt
        End Sub
        Public ReadOnly Property Appointment As Appointment
        Public Property Handled As Boolean
        Public Property DialogResult As DialogResult
    End Class
    Public Class AppointmentImagesEventArgs
        Inherits EventArgs
        Public Sub New(apt As Appointment)
            Appointment = apt
        End Sub
        Public ReadOnly Property Appointment As Appointment
        Public ReadOnly Property ImageInfoList As New AppointmentImageInfoCollection
    End Class
    Public Class AppointmentDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(apt As Appointment)
            Appointment = apt : Text = apt.Subject : Description = apt.Description
        End Sub
        Public ReadOnly Property Appointment As Appointment
        Public Property Text As String
        Public Property Description As String
    End Class
    Public Class SchedulerPopupMenu
        Inherits DXPopupMenu
    End Class
    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Sub New(menu As SchedulerPopupMenu)
            Me.Menu = menu
        End Sub
        Public Property Menu As SchedulerPopupMenu
    End Class

    Public Class SchedulerControl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        ''' <summary>
        ''' BeginInit and EndInit are empty in this stub, so nothing is deferred while a form
        ''' initializes the control, unlike the DevExpress control.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Event EditAppointmentFormShowing As EventHandler(Of AppointmentFormEventArgs)
        Public Event PopupMenuShowing As EventHandler(Of PopupMenuShowingEventArgs)
        Public Event InitAppointmentImages As EventHandler(Of AppointmentImagesEventArgs)
        Public Event InitAppointmentDisplayText As EventHandler(Of AppointmentDisplayTextEventArgs)
        Public Event VisibleIntervalChanged As EventHandler

        Private _storage As SchedulerStorage
        Private _start As Date = Date.Today
        Private _type As SchedulerViewType = SchedulerViewType.Day
        Private _scroll As Integer
        Private ReadOnly _hits As New List(Of KeyValuePair(Of Rectangle, Appointment))
        Private ReadOnly _cells As New List(Of KeyValuePair(Of Rectangle, Date))
        Private _btnBack, _btnNext, _btnToday As Rectangle
        Private ReadOnly _doc As New PrintDocument
        Private _printQueue As List(Of String)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            For Each v In Views.All : v.Control = Me : Next
            AddHandler _doc.BeginPrint, Sub() _printQueue = PrintLines()
            AddHandler _doc.PrintPage, AddressOf PrintPage
        End Sub

        Public ReadOnly Property Views As New SchedulerViewRepository
        Public ReadOnly Property OptionsCustomization As New SchedulerOptionsCustomization
        Public ReadOnly Property OptionsView As New SchedulerOptionsView
        Public ReadOnly Property OptionsBehavior As New SchedulerOptionsBehavior
        Public ReadOnly Property OptionsRangeControl As New SchedulerOptionsRangeControl
        ''' <summary>
        ''' LookAndFeel and MenuManager are never read by this stub's drawing or menus.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property MenuManager As Object
        ''' <summary>
        ''' GroupType is stored, but OnPaint never reads it, so appointments are never grouped by
        ''' date or resource as they are in DevExpress.
        ''' </summary>
        Public Property GroupType As SchedulerGroupType
        ''' <summary>
        ''' LimitInterval is read-only and fixed in this stub, and Start checks only its lower end.
        ''' </summary>
        Public ReadOnly Property LimitInterval As New TimeInterval(Date.MinValue, Date.MaxValue)
        Public Property SelectedInterval As New TimeInterval(Date.Today, Date.Today.AddDays(1))
        Public ReadOnly Property SelectedAppointments As New AppointmentBaseCollection
        Public ReadOnly Property WorkDays As New WorkDaysCollection

        Public Property DataStorage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(value As SchedulerStorage)
                If _storage IsNot Nothing Then RemoveHandler _storage.Refreshed, AddressOf StorageRefreshed
                _storage = value
                If value IsNot Nothing Then AddHandler value.Refreshed, AddressOf StorageRefreshed
                Invalidate()
            End Set
        End Property
        Public Property Storage As SchedulerStorage
            Get
                Return DataStorage
            End Get
            Set(value As SchedulerStorage)
                DataStorage = value
            End Set
        End Property
        Public Property Start As Date
            Get
                Return _start
            End Get
            Set(value As Date)
                If value < LimitInterval.Start Then value = LimitInterval.Start
                If value.Date = _start Then Return
                _start = value.Date : _scroll = 0
                OnVisibleIntervalChanged()
            End Set
        End Property
        Public Property ActiveViewType As SchedulerViewType
            Get
                Return _type
            End Get
            Set(value As SchedulerViewType)
                _type = value : _scroll = 0
                OnVisibleIntervalChanged()
            End Set
        End Property
        Public ReadOnly Property ActiveView As SchedulerViewBase
            Get
                Return Views.GetView(_type)
            End Get
        End Property
        ''' <summary>Redraws, asks the storage for the data of the new range and tells the navigator.</summary>
        Private Sub OnVisibleIntervalChanged()
            Invalidate()
            Dim iv = ActiveView.GetVisibleIntervals()
            _storage?.OnFetch(New TimeInterval(iv.Start, iv.End))
            RaiseEvent VisibleIntervalChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub RefreshData()
            _storage?.RefreshData()
        End Sub
        Public Sub GoToToday()
            Start = Date.Today
        End Sub
        Friend Sub Navigate(dir As Integer)
            Start = ActiveView.Move(_start, dir)
        End Sub
        Friend Sub Zoom(delta As Integer)
            Views.DayView.DayCount = Math.Min(Math.Max(Views.DayView.DayCount + delta, 1), 14)
            ShowDays(_start, 0)
        End Sub
        Friend Sub ShowDays(first As Date, count As Integer)
            If _type = SchedulerViewType.Day AndAlso count > 1 Then Views.DayView.DayCount = Math.Min(count, 14)
            _start = Date.MinValue
            Start = first
        End Sub

        Private Sub StorageRefreshed(sender As Object, e As EventArgs)
            SelectedAppointments.RemoveAll(Function(a) a.Storage Is Nothing)
            Invalidate()
        End Sub

        Friend Function AppointmentsOf(d0 As Date, d1 As Date) As List(Of Appointment)
            If _storage Is Nothing Then Return New List(Of Appointment)
            Return _storage.Appointments.Items.Where(Function(a) a.Start < d1 AndAlso (a.End > d0 OrElse (a.Start >= d0 AndAlso a.End <= a.Start))).OrderBy(Function(a) a.Start).ToList()
        End Function
        Friend Function StatusOf(a As Appointment) As IAppointmentStatus
            Return _storage?.Appointments.Statuses.GetById(a.StatusKey)
        End Function
        Friend Function LabelOf(a As Appointment) As IAppointmentStatus
            Return _storage?.Appointments.Labels.GetById(a.LabelKey)
        End Function

#Region "Drawing"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            _hits.Clear() : _cells.Clear()
            Dim view = ActiveView
            Dim days = view.GetVisibleIntervals()
            Dim lh = Font.Height
            ' Kopfzeile: Navigation und angezeigter Zeitraum
            Dim head As New Rectangle(0, 0, Width, lh + 8)
            g.FillRectangle(SystemBrushes.Control, head)
            _btnBack = New Rectangle(2, 2, lh + 4, lh + 4)
            _btnNext = New Rectangle(_btnBack.Right + 2, 2, lh + 4, lh + 4)
            _btnToday = New Rectangle(_btnNext.Right + 2, 2, TextRenderer.MeasureText("Heute", Font).Width + 6, lh + 4)
            For Each b In {_btnBack, _btnNext, _btnToday} : ControlPaint.DrawButton(g, b, ButtonState.Flat) : Next
            TextRenderer.DrawText(g, "<", Font, _btnBack, ForeColor)
            TextRenderer.DrawText(g, ">", Font, _btnNext, ForeColor)
            TextRenderer.DrawText(g, "Heute", Font, _btnToday, ForeColor)
            g.DrawString($"{view.Caption}: {days.Start:dd.MM.yyyy} - {days.End.AddDays(-1):dd.MM.yyyy}", Font, SystemBrushes.ControlText, _btnToday.Right + 8, 4)
            Dim top = head.Bottom
            ' Only MonthView gets a 7-column grid. Every other view is drawn as one column per
            ' visible day, with that day's appointments stacked as boxes in start order rather
            ' than placed on a time scale as in the DevExpress day and timeline views.
            Dim cols = If(TypeOf view Is MonthView, 7, days.Count)
            Dim rows = If(TypeOf view Is MonthView, days.Count \ 7, 1)
            Dim cw = Math.Max(1, (Width - 1) \ cols), rh = Math.Max(1, (Height - top - 1) \ rows)
            Dim boxH = If(rows > 1, lh + 4, lh * 2 + 6)
            For i = 0 To days.Count - 1
                Dim d = days(i).Start
                Dim cell As New Rectangle((i Mod cols) * cw, top + (i \ cols) * rh, cw, rh)
                _cells.Add(New KeyValuePair(Of Rectangle, Date)(cell, d))
                If SelectedInterval.Contains(d) AndAlso SelectedAppointments.Count = 0 Then g.FillRectangle(Brushes.AliceBlue, cell)
                g.DrawRectangle(Pens.Silver, cell)
                Dim hdr As New Rectangle(cell.X, cell.Y, cw, lh + 4)
                Dim hol = WorkDays.HolidayOf(d)
                g.FillRectangle(If(d = Date.Today, Brushes.LightSteelBlue, If(hol IsNot Nothing, Brushes.MistyRose, Brushes.Gainsboro)), hdr)
                g.DrawString(If(rows > 1, d.Day.ToString(), d.ToString("ddd dd.MM.yyyy")) & If(hol Is Nothing, "", " " & hol.DisplayName), Font, Brushes.Black, hdr.X + 2, hdr.Y + 2)
                Dim y = hdr.Bottom + 2 - If(rows > 1, 0, _scroll)
                Dim clip = Rectangle.FromLTRB(cell.X, hdr.Bottom, cell.Right, cell.Bottom)
                g.SetClip(clip)
                ' ShowWorkTimeOnly filters appointments to a fixed 08:00 to 18:00 window in
                ' single-row layouts only, instead of using the view's work time setting as
                ' DevExpress does.
                For Each a In If(view.ShowWorkTimeOnly AndAlso rows = 1, AppointmentsOf(d.AddHours(8), d.AddHours(18)), AppointmentsOf(d, d.AddDays(1)))
                    Dim box As New Rectangle(cell.X + 2, y, cw - 4, boxH)
                    If box.Bottom > hdr.Bottom AndAlso box.Top < cell.Bottom Then DrawAppointment(g, a, box, rows = 1)
                    _hits.Add(New KeyValuePair(Of Rectangle, Appointment)(Rectangle.Intersect(box, clip), a))
                    y += boxH + 2
                Next
                g.ResetClip()
            Next
        End Sub

        Private Sub DrawAppointment(g As Graphics, a As Appointment, box As Rectangle, twoLines As Boolean)
            Dim lbl = LabelOf(a), st = StatusOf(a)
            Dim back = If(lbl Is Nothing OrElse lbl.Color.IsEmpty OrElse lbl.Color.A = 0, Color.White, Color.FromArgb(255, lbl.Color))
            Using b As New SolidBrush(back) : g.FillRectangle(b, box) : End Using
            Using b As New SolidBrush(If(st Is Nothing, Color.LightGray, Color.FromArgb(255, st.Color))) : g.FillRectangle(b, box.X, box.Y, 5, box.Height) : End Using
            g.DrawRectangle(If(SelectedAppointments.Contains(a), New Pen(SystemColors.Highlight, 2), Pens.Gray), box)
            Dim ie As New AppointmentImagesEventArgs(a)
            RaiseEvent InitAppointmentImages(Me, ie)
            Dim x = box.Right - 2
            For Each im In ie.ImageInfoList.Where(Function(i) i.Image IsNot Nothing)
                x -= 16
                g.DrawImage(im.Image, New Rectangle(x, box.Y + 2, 16, 16))
            Next
            Dim te As New AppointmentDisplayTextEventArgs(a)
            RaiseEvent InitAppointmentDisplayText(Me, te)
            Dim time = $"{a.Start:HH:mm} - {a.End:HH:mm}"
            Dim txt = If(twoLines, time & vbLf & te.Text, $"{a.Start:HH:mm} {te.Text}")
            Dim fore = If(back.GetBrightness() < 0.45, Color.White, Color.Black)
            TextRenderer.DrawText(g, txt, Font, Rectangle.FromLTRB(box.X + 7, box.Y + 2, x - 2, box.Bottom), fore, TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis)
        End Sub
#End Region

#Region "Mouse, keyboard, menu"
        Private Function HitAppointment(p As Point) As Appointment
            Return _hits.LastOrDefault(Function(h) h.Key.Contains(p)).Value
        End Function
        Private Function HitDate(p As Point) As Date?
            Dim c = _cells.FirstOrDefault(Function(h) h.Key.Contains(p))
            Return If(c.Key.IsEmpty, CType(Nothing, Date?), c.Value)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button = MouseButtons.Left Then
                If _btnBack.Contains(e.Location) Then Navigate(-1) : Return
                If _btnNext.Contains(e.Location) Then Navigate(1) : Return
                If _btnToday.Contains(e.Location) Then GoToToday() : Return
            End If
            Dim a = HitAppointment(e.Location)
            If a IsNot Nothing Then
                If (ModifierKeys And Keys.Control) = Keys.Control Then
                    If Not SelectedAppointments.Remove(a) Then SelectedAppointments.Add(a)
                ElseIf Not (e.Button = MouseButtons.Right AndAlso SelectedAppointments.Contains(a)) Then
                    SelectedAppointments.Clear() : SelectedAppointments.Add(a)
                End If
            Else
                SelectedAppointments.Clear()
                Dim d = HitDate(e.Location)
                ' A click selects the whole day in this stub, whereas DevExpress selects the
                ' clicked time cell.
                If d.HasValue Then SelectedInterval = New TimeInterval(d.Value, d.Value.AddDays(1))
            End If
            Invalidate()
            If e.Button = MouseButtons.Right Then ShowMenu(e.Location, a)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            _scroll = Math.Max(0, _scroll - Math.Sign(e.Delta) * Font.Height * 2)
            Invalidate()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim p = PointToClient(MousePosition)
            Dim a = HitAppointment(p)
            If a IsNot Nothing Then
                ShowEditAppointmentForm(a)
            ElseIf HitDate(p).HasValue Then
                CreateAppointment(False)
            End If
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return keyData = Keys.Delete OrElse MyBase.IsInputKey(keyData)
        End Function
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Delete Then DeleteSelectedAppointments()
        End Sub

        Public Sub ShowEditAppointmentForm(apt As Appointment)
            ShowForm(apt, False)
        End Sub
        Private Function ShowForm(apt As Appointment, isNew As Boolean) As Boolean
            ' Only the Never setting of AllowDisplayAppointmentForm is checked here; any other
            ' value shows the form.
            If OptionsCustomization.AllowDisplayAppointmentForm = AllowDisplayAppointmentForm.Never Then Return False
            Dim e As New AppointmentFormEventArgs(apt)
            RaiseEvent EditAppointmentFormShowing(Me, e)
            If Not e.Handled Then
                Using f As New UI.AppointmentForm(Me, apt, isNew)
                    e.DialogResult = f.ShowDialog(FindForm())
                End Using
            End If
            Invalidate()
            Return e.DialogResult = DialogResult.OK
        End Function
        Friend Sub CreateAppointment(allDay As Boolean)
            If OptionsCustomization.AllowAppointmentCreate = UsedAppointmentType.None OrElse _storage Is Nothing Then Return
            Dim a = _storage.CreateAppointment(AppointmentType.Normal, SelectedInterval.Start, SelectedInterval.End, "")
            a.AllDay = allDay
            If ShowForm(a, True) AndAlso a.Storage Is Nothing Then _storage.Appointments.Add(a)
        End Sub
        Public Sub DeleteSelectedAppointments()
            If OptionsCustomization.AllowAppointmentDelete = UsedAppointmentType.None OrElse _storage Is Nothing Then Return
            For Each a In SelectedAppointments.ToArray()
                If _storage.Appointments.Remove(a) Then SelectedAppointments.Remove(a)
            Next
            Invalidate()
        End Sub
        Friend Sub SetSelectedKey(status As Boolean, key As Object)
            For Each a In SelectedAppointments.ToArray()
                If status Then a.StatusKey = key Else a.LabelKey = key
            Next
        End Sub

        Private Function KeyMenu(caption As String, list As AppointmentStatusCollection, status As Boolean) As DXSubMenuItem
            Dim m As New DXSubMenuItem With {.Caption = caption}
            For i = 0 To list.Count - 1
                Dim key = If(list(i).Id, i)
                m.Items.Add(New DXMenuItem(If(list(i).MenuCaption, list(i).DisplayName), Sub() SetSelectedKey(status, key)))
            Next
            Return m
        End Function
        Friend Function CreateDefaultMenu(a As Appointment) As SchedulerPopupMenu
            Dim m As New SchedulerPopupMenu
            Dim canDel = OptionsCustomization.AllowAppointmentDelete <> UsedAppointmentType.None
            Dim canNew = OptionsCustomization.AllowAppointmentCreate <> UsedAppointmentType.None
            If a IsNot Nothing Then
                m.Items.Add(New DXMenuItem("Öffnen", Sub() ShowEditAppointmentForm(a)))
                m.Items.Add(New DXMenuItem("Drucken", Sub() ShowPrintPreview()))
                m.Items.Add(KeyMenu("Status ändern", _storage.Appointments.Statuses, True))
                m.Items.Add(KeyMenu("Markierung", _storage.Appointments.Labels, False))
                m.Items.Add(New DXMenuItem("Löschen", Sub() DeleteSelectedAppointments()) With {.Enabled = canDel})
            Else
                m.Items.Add(New DXMenuItem("Neuer Termin", Sub() CreateAppointment(False)) With {.Enabled = canNew})
                m.Items.Add(New DXMenuItem("Neuer ganztägiger Termin", Sub() CreateAppointment(True)) With {.Enabled = canNew})
                m.Items.Add(New DXMenuItem("Gehe zu Heute", Sub() GoToToday()))
                Dim vm As New DXSubMenuItem With {.Caption = "Ansicht ändern"}
                For Each v In Views.All.Where(Function(x) x.Enabled)
                    Dim t = v.Type
                    vm.Items.Add(New DXMenuItem(v.Caption, Sub() ActiveViewType = t))
                Next
                m.Items.Add(vm)
                m.Items.Add(New DXMenuItem("Aktualisieren", Sub() RefreshData()))
            End If
            Return m
        End Function
        Private Sub ShowMenu(p As Point, a As Appointment)
            If _storage Is Nothing Then Return
            Dim e As New PopupMenuShowingEventArgs(CreateDefaultMenu(a))
            RaiseEvent PopupMenuShowing(Me, e)
            If e.Menu Is Nothing Then Return
            Dim cm As New ContextMenuStrip
            FillMenu(cm.Items, e.Menu.Items)
            cm.Show(Me, p)
        End Sub
        Private Shared Sub FillMenu(target As ToolStripItemCollection, items As List(Of DXMenuItem))
            For Each it In items.Where(Function(i) i.Visible)
                Dim mi As New ToolStripMenuItem(it.Caption, it.Image) With {.Enabled = it.Enabled}
                If TypeOf it Is DXSubMenuItem Then
                    FillMenu(mi.DropDownItems, DirectCast(it, DXSubMenuItem).Items)
                Else
                    Dim cur = it
                    AddHandler mi.Click, Sub() cur.OnClick()
                End If
                If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                target.Add(mi)
            Next
        End Sub
#End Region

#Region "Printing"
        ''' <summary>
        ''' Printing in this stub renders a plain text list of the visible days and their
        ''' appointments, not the DevExpress print styles.
        ''' </summary>
        Private Function PrintLines() As List(Of String)
            Dim r As New List(Of String)
            Dim days = ActiveView.GetVisibleIntervals()
            r.Add($"#{ActiveView.Caption}: {days.Start:dd.MM.yyyy} - {days.End.AddDays(-1):dd.MM.yyyy}")
            For Each d In days
                Dim apts = AppointmentsOf(d.Start, d.End)
                If apts.Count > 0 Then r.Add("=" & d.Start.ToString("dddd, dd.MM.yyyy"))
                For Each a In apts
                    Dim te As New AppointmentDisplayTextEventArgs(a)
                    RaiseEvent InitAppointmentDisplayText(Me, te)
                    r.Add($"   {a.Start:HH:mm} - {a.End:HH:mm}   {te.Text}   {StatusOf(a)?.DisplayName}")
                Next
            Next
            Return r
        End Function
        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim y As Single = e.MarginBounds.Top
            Using fb As New Font(Font.FontFamily, 10, FontStyle.Bold), fn As New Font(Font.FontFamily, 9), ft As New Font(Font.FontFamily, 13, FontStyle.Bold)
                While _printQueue.Count > 0
                    Dim l = _printQueue(0)
                    Dim f = If(l.StartsWith("#"), ft, If(l.StartsWith("="), fb, fn))
                    If y + f.GetHeight(e.Graphics) > e.MarginBounds.Bottom Then Exit While
                    e.Graphics.DrawString(l.TrimStart("#"c, "="c), f, Brushes.Black, New RectangleF(e.MarginBounds.Left, y, e.MarginBounds.Width, f.GetHeight(e.Graphics)))
                    y += f.GetHeight(e.Graphics) * If(f Is fn, 1.1F, 1.5F)
                    _printQueue.RemoveAt(0)
                End While
            End Using
            e.HasMorePages = _printQueue.Count > 0
        End Sub
        ''' <summary>Pages rendered as A4 images (the preview needs no installed printer).</summary>
        Private Function RenderPages() As List(Of Bitmap)
            Dim pages As New List(Of Bitmap)
            _printQueue = PrintLines()
            Do
                Dim bmp As New Bitmap(827, 1169)
                Dim e As PrintPageEventArgs
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    e = New PrintPageEventArgs(g, New Rectangle(80, 80, 667, 1009), New Rectangle(0, 0, 827, 1169), Nothing)
                    PrintPage(Me, e)
                End Using
                pages.Add(bmp)
                If Not e.HasMorePages Then Return pages
            Loop
        End Function
        ''' <summary>
        ''' The preview is this stub's own form showing the rendered page bitmaps, not the
        ''' DevExpress print preview.
        ''' </summary>
        Public Sub ShowPrintPreview()
            Using f As New Form With {.Text = "Druckvorschau", .Width = 560, .Height = 760, .StartPosition = FormStartPosition.CenterParent, .KeyPreview = True}
                AddHandler f.KeyDown, Sub(o, k) If k.KeyCode = Keys.Escape Then f.Close()
                Dim flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.DimGray}
                For Each p In RenderPages()
                    flow.Controls.Add(New PictureBox With {.Image = p, .SizeMode = PictureBoxSizeMode.Zoom, .Size = New Size(496, 701), .Margin = New Padding(10)})
                Next
                Dim bar As New ToolStrip
                bar.Items.Add("Drucken...", Nothing, Sub() ShowPrintDialog())
                bar.Items.Add("Seite einrichten...", Nothing, Sub() ShowPageSetupDialog())
                bar.Items.Add("Schließen", Nothing, Sub() f.Close())
                f.Controls.Add(flow) : f.Controls.Add(bar)
                f.ShowDialog(FindForm())
            End Using
        End Sub
        Public Sub ShowPrintDialog()
            Try
                Using d As New PrintDialog With {.Document = _doc, .UseEXDialog = True}
                    If d.ShowDialog(FindForm()) = DialogResult.OK Then _doc.Print()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Drucken", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        Public Sub ShowPageSetupDialog()
            Try
                Using d As New PageSetupDialog With {.Document = _doc}
                    d.ShowDialog(FindForm())
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Seite einrichten", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        Friend Sub ExportICalendar()
            Using d As New SaveFileDialog With {.Filter = "iCalendar (*.ics)|*.ics", .DefaultExt = "ics", .FileName = "Kalender.ics"}
                If d.ShowDialog(FindForm()) = DialogResult.OK Then _storage?.ExportToICalendar(d.FileName)
            End Using
        End Sub
#End Region
    End Class
End Namespace
