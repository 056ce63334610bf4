' Stand-in for the DevExpress XtraScheduler bar/ribbon command items (DevExpress.XtraScheduler.UI)
' and their SchedulerBarController: each item runs its command on the controller's
' SchedulerControl when clicked.
Namespace DevExpress.XtraScheduler.UI

    Friend Module Cmd
        Friend ReadOnly Owner As New Runtime.CompilerServices.ConditionalWeakTable(Of BarItem, SchedulerBarController)
        Friend Function ControlOf(item As BarItem) As SchedulerControl
            Dim c As SchedulerBarController = Nothing
            Return If(Owner.TryGetValue(item, c), c.Control, Nothing)
        End Function
        ''' <summary>Caption and command of an item; owner is the item registered at the controller.</summary>
        Friend Sub Init(item As BarItem, caption As String, Optional act As Action(Of SchedulerControl, BarItem) = Nothing, Optional owner As BarItem = Nothing)
            item.Caption = caption
            If act Is Nothing Then Return
            AddHandler item.ItemClick, Sub(s, e)
                                           Dim c = ControlOf(If(owner, item))
                                           If c IsNot Nothing Then act(c, item)
                                       End Sub
        End Sub
        Friend Sub Child(parent As BarSubItem, caption As String, act As Action(Of SchedulerControl, BarItem))
            Dim b As New BarButtonItem
            Init(b, caption, act, parent)
            parent.AddItem(b)
        End Sub
    End Module

    Public Class SchedulerBarController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
            BarItems = New ItemList(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub
        Public Property Control As SchedulerControl
        Public ReadOnly Property BarItems As ItemList
        Public Class ItemList
            Inherits ObjectModel.Collection(Of BarItem)
            Private ReadOnly _c As SchedulerBarController
            Friend Sub New(c As SchedulerBarController)
                _c = c
            End Sub
            Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
                MyBase.InsertItem(index, item)
                Cmd.Owner.Remove(item) : Cmd.Owner.Add(item, _c)
            End Sub
        End Class
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TimeScaleBar
        Inherits Bar
    End Class
    Public Class LayoutBar
        Inherits Bar
    End Class

    Public Class EditAppointmentQueryItem
        Inherits BarSubItem
        Public Sub New()
            ' No command is passed, so clicking this item does nothing in this stub, like every
            ' other item built here with a caption only, whereas each DevExpress item runs its
            ' scheduler command.
            Init(Me, "Öffnen")
        End Sub
    End Class
    Public Class EditOccurrenceUICommandItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Termin öffnen", Sub(c, i) If c.SelectedAppointments.Count > 0 Then c.ShowEditAppointmentForm(c.SelectedAppointments(0)))
        End Sub
    End Class
    ''' <summary>
    ''' In this stub it opens the same form as its base class for the first selected appointment;
    ''' the DevExpress item opens the recurring series.
    ''' </summary>
    Public Class EditSeriesUICommandItem
        Inherits EditOccurrenceUICommandItem
    End Class
    Public Class DeleteAppointmentsItem
        Inherits BarSubItem
        Public Sub New()
            Init(Me, "Löschen")
        End Sub
    End Class
    Public Class DeleteOccurrenceItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Termin löschen", Sub(c, i) c.DeleteSelectedAppointments())
        End Sub
    End Class
    ''' <summary>
    ''' In this stub it deletes the selected appointments exactly as its base class does, not the
    ''' whole recurring series as in DevExpress.
    ''' </summary>
    Public Class DeleteSeriesItem
        Inherits DeleteOccurrenceItem
    End Class
    Public Class SplitAppointmentItem
        Inherits BarCheckItem
        Public Sub New()
            Init(Me, "Teilen")
        End Sub
    End Class
    Public Class ChangeAppointmentStatusItem
        Inherits BarSubItem
        Public Sub New()
            Init(Me, "Anzeigen als")
        End Sub
    End Class
    Public Class ChangeAppointmentLabelItem
        Inherits BarSubItem
        Public Sub New()
            Init(Me, "Markierung")
        End Sub
    End Class
    Public Class ToggleRecurrenceItem
        Inherits BarCheckItem
        Public Sub New()
            Init(Me, "Serie")
        End Sub
    End Class
    Public Class ChangeAppointmentReminderItem
        Inherits BarEditItem
        Public Sub New()
            Init(Me, "Erinnerung")
        End Sub
    End Class
    Public Class OpenScheduleItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Öffnen")
        End Sub
    End Class
    Public Class SaveScheduleItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Speichern (.ics)", Sub(c, i) c.ExportICalendar())
        End Sub
    End Class
    Public Class PrintPreviewItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Druckvorschau", Sub(c, i) c.ShowPrintPreview())
        End Sub
    End Class
    Public Class PrintItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Drucken", Sub(c, i) c.ShowPrintDialog())
        End Sub
    End Class
    Public Class PrintPageSetupItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Seite einrichten", Sub(c, i) c.ShowPageSetupDialog())
        End Sub
    End Class
    Public Class NewAppointmentItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Neuer Termin", Sub(c, i) c.CreateAppointment(False))
        End Sub
    End Class
    Public Class NewRecurringAppointmentItem
        Inherits BarButtonItem
        Public Sub New()
            ' Clicking does nothing here; the DevExpress item creates a new recurring appointment.
            Init(Me, "Neue Serie")
        End Sub
    End Class
    Public Class NavigateViewBackwardItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Zurück", Sub(c, i) c.Navigate(-1))
        End Sub
    End Class
    Public Class NavigateViewForwardItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Vor", Sub(c, i) c.Navigate(1))
        End Sub
    End Class
    Public Class GotoTodayItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Heute", Sub(c, i) c.GoToToday())
        End Sub
    End Class
    Public Class ViewZoomInItem
        Inherits BarButtonItem
        Public Sub New()
            ' Zoom here changes how many days the day view shows: zoom in passes -1 and zoom out
            ' passes 1, clamped to 1 through 14 days. The DevExpress zoom items change the time
            ' scale instead.
            Init(Me, "Vergrößern", Sub(c, i) c.Zoom(-1))
        End Sub
    End Class
    Public Class ViewZoomOutItem
        Inherits BarButtonItem
        Public Sub New()
            Init(Me, "Verkleinern", Sub(c, i) c.Zoom(1))
        End Sub
    End Class

    Public Class SwitchViewItem
        Inherits BarCheckItem
        Protected Sub New(caption As String, t As SchedulerViewType)
            Init(Me, caption, Sub(c, i) c.ActiveViewType = t)
        End Sub
    End Class
    Public Class SwitchToDayViewItem
        Inherits SwitchViewItem
        Public Sub New()
            MyBase.New("Tag", SchedulerViewType.Day)
        End Sub
    End Class
    Public Class SwitchToWorkWeekViewItem
        Inherits SwitchViewItem
        Public Sub New()
            MyBase.New("Arbeitswoche", SchedulerViewType.WorkWeek)
        End Sub
    End Class
    Public Class SwitchToWeekViewItem
        Inherits SwitchViewItem
        Public Sub New()
            MyBase.New("Woche", SchedulerViewType.FullWeek)
        End Sub
    End Class
    Public Class SwitchToMonthViewItem
        Inherits SwitchViewItem
        Public Sub New()
            MyBase.New("Monat", SchedulerViewType.Month)
        End Sub
    End Class
    Public Class SwitchToTimelineViewItem
        Inherits SwitchViewItem
        Public Sub New()
            MyBase.New("Zeitachse", SchedulerViewType.Timeline)
        End Sub
    End Class
    Public Class SwitchToGanttViewItem
        Inherits SwitchViewItem
        Public Sub New()
            MyBase.New("Gantt", SchedulerViewType.Gantt)
        End Sub
    End Class

    Public Class GroupByItem
        Inherits BarCheckItem
        Protected Sub New(caption As String, t As SchedulerGroupType)
            Init(Me, caption, Sub(c, i) c.GroupType = t)
        End Sub
    End Class
    Public Class GroupByNoneItem
        Inherits GroupByItem
        Public Sub New()
            MyBase.New("Keine Gruppierung", SchedulerGroupType.None)
        End Sub
    End Class
    Public Class GroupByDateItem
        Inherits GroupByItem
        Public Sub New()
            MyBase.New("Nach Datum", SchedulerGroupType.Date)
        End Sub
    End Class
    Public Class GroupByResourceItem
        Inherits GroupByItem
        Public Sub New()
            MyBase.New("Nach Ressource", SchedulerGroupType.Resource)
        End Sub
    End Class

    ''' <summary>Time scales of the timeline: how many days it shows.</summary>
    Public Class SwitchTimeScalesItem
        Inherits BarSubItem
        Public Sub New()
            Init(Me, "Zeitskalen")
            For Each s In {("Tag", 1), ("Woche", 7), ("Monat", 31)}
                Dim days = s.Item2
                Child(Me, s.Item1, Sub(c, i)
                                       c.Views.TimelineView.ScaleDays = days
                                       c.ActiveViewType = SchedulerViewType.Timeline
                                   End Sub)
            Next
        End Sub
    End Class
    Public Class SwitchTimeScalesCaptionItem
        Inherits BarSubItem
        Public Sub New()
            Init(Me, "Beschriftung der Zeitskalen")
        End Sub
    End Class
    Public Class ChangeScaleWidthItem
        Inherits BarEditItem
        Public Sub New()
            Init(Me, "Breite der Skala")
        End Sub
        ''' <summary>
        ''' UseCommandCaption is stored but never read in this stub.
        ''' </summary>
        Public Property UseCommandCaption As Boolean
    End Class
    Public Class SwitchCompressWeekendItem
        Inherits BarCheckItem
        Public Sub New()
            Init(Me, "Wochenende zusammenfassen", Sub(c, i) c.Views.MonthView.CompressWeekend = DirectCast(i, BarCheckItem).Checked)
        End Sub
    End Class
    Public Class SwitchShowWorkTimeOnlyItem
        Inherits BarCheckItem
        Public Sub New()
            Init(Me, "Nur Arbeitszeit", Sub(c, i)
                                            c.ActiveView.ShowWorkTimeOnly = DirectCast(i, BarCheckItem).Checked
                                            c.Invalidate()
                                        End Sub)
        End Sub
    End Class
    Public Class SwitchCellsAutoHeightItem
        Inherits BarCheckItem
        Public Sub New()
            Init(Me, "Automatische Zellenhöhe", Sub(c, i) c.Views.MonthView.CellsAutoHeight = DirectCast(i, BarCheckItem).Checked)
        End Sub
    End Class
    Public Class ChangeSnapToCellsUIItem
        Inherits BarSubItem
        Public Sub New()
            Init(Me, "An Zellen ausrichten")
            For Each s In {("Immer", AppointmentSnapToCellsMode.Always), ("Automatisch", AppointmentSnapToCellsMode.Auto), ("Nie", AppointmentSnapToCellsMode.Never), ("Deaktiviert", AppointmentSnapToCellsMode.Disabled)}
                Dim m = s.Item2
                Child(Me, s.Item1, Sub(c, i) c.ActiveView.AppointmentDisplayOptions.SnapToCellsMode = m)
            Next
        End Sub
    End Class
End Namespace
