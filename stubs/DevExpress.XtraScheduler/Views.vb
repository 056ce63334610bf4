' Stand-in for the DevExpress XtraScheduler views, intervals and option classes: the members P1
' calls or sets. The views compute which days the SchedulerControl shows; display options are
' stored only.
Namespace DevExpress.XtraScheduler

    Public Enum SchedulerViewType
        Day
        Week
        Month
        WorkWeek
        Timeline
        FullWeek
        Gantt
        Agenda
        Year
    End Enum
    Public Enum SchedulerGroupType
        None
        [Date]
        Resource
    End Enum
    Public Enum UsedAppointmentType
        None
        Recurring
        NonRecurring
        All
        Custom
    End Enum
    Public Enum AppointmentSnapToCellsMode
        [Auto]
        Always
        Never
        Disabled
    End Enum
    Public Enum AppointmentTimeVisibility
        [Auto]
        Always
        Never
    End Enum
    Public Enum AppointmentTimeDisplayType
        [Auto]
        Clock
        Text
    End Enum
    Public Enum AppointmentContinueArrowDisplayType
        [Auto]
        Arrow
        Text
        Never
    End Enum
    Public Enum AllowDisplayAppointmentDependencyForm
        [Auto]
        Always
        Never
    End Enum
    Public Enum AllowDisplayAppointmentForm
        [Auto]
        Always
        Never
    End Enum
    Public Enum HeaderImageAlign
        Left
        Top
        Right
        Bottom
    End Enum

    Public Class TimeInterval
        Public Sub New()
            Me.New(Date.MinValue, TimeSpan.Zero)
        End Sub
        Public Sub New(start As Date, [end] As Date)
            Me.Start = start : Me.End = [end]
        End Sub
        Public Sub New(start As Date, duration As TimeSpan)
            Me.Start = start : Me.Duration = duration
        End Sub
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Duration As TimeSpan
            Get
                Return [End] - Start
            End Get
            Set(value As TimeSpan)
                [End] = If(value > Date.MaxValue - Start, Date.MaxValue, Start + value)
            End Set
        End Property
        Public Function Contains(d As Date) As Boolean
            Return d >= Start AndAlso d < [End]
        End Function
        Public Function IntersectsWith(s As Date, e As Date) As Boolean
            Return s < [End] AndAlso (e > Start OrElse (e = s AndAlso s >= Start))
        End Function
    End Class
    Public Class TimeIntervalCollection
        Inherits List(Of TimeInterval)
        Public ReadOnly Property Start As Date
            Get
                Return If(Count = 0, Date.MinValue, Me(0).Start)
            End Get
        End Property
        Public ReadOnly Property [End] As Date
            Get
                Return If(Count = 0, Date.MinValue, Me(Count - 1).End)
            End Get
        End Property
    End Class

    Public Class Holiday
        Public Sub New([date] As Date, displayName As String)
            Me.Date = [date].Date : Me.DisplayName = displayName
        End Sub
        Public Property [Date] As Date
        Public Property DisplayName As String
    End Class
    ''' <summary>
    ''' Holds Holiday items only, whereas the DevExpress WorkDaysCollection holds WorkDay entries,
    ''' of which holidays are one kind beside weekday rules; HolidayOf matches on the calendar date
    ''' alone and gives Nothing when no holiday falls on it.
    ''' </summary>
    Public Class WorkDaysCollection
        Inherits List(Of Holiday)
        Friend Function HolidayOf(d As Date) As Holiday
            Return Find(Function(h) h.Date = d.Date)
        End Function
    End Class
    ''' <summary>The days a DateNavigator has selected.</summary>
    Public Class DatesCollection
        Inherits List(Of Date)
    End Class

    Public Class TimeRuler
        Public Property Caption As String
        Public Property Visible As Boolean = True
    End Class

    Public Class AppointmentDisplayOptions
        Public Property AppointmentAutoHeight As Boolean
        Public Property ContinueArrowDisplayType As AppointmentContinueArrowDisplayType
        Public Property EndTimeVisibility As AppointmentTimeVisibility
        Public Property StartTimeVisibility As AppointmentTimeVisibility
        Public Property ShowRecurrence As Boolean = True
        Public Property ShowReminder As Boolean = True
        Public Property SnapToCellsMode As AppointmentSnapToCellsMode
        Public Property TimeDisplayType As AppointmentTimeDisplayType
    End Class

    ''' <summary>Base of the scheduler views (the P1 main form declares a field of this type).</summary>
    Public MustInherit Class View
    End Class

    Public MustInherit Class SchedulerViewBase
        Inherits View
        Friend Control As SchedulerControl
        Public MustOverride ReadOnly Property Type As SchedulerViewType
        Public MustOverride ReadOnly Property Caption As String
        Public Property Enabled As Boolean = True
        Public ReadOnly Property AppointmentDisplayOptions As New AppointmentDisplayOptions
        Public ReadOnly Property TimeRulers As New List(Of TimeRuler)
        Public Property ShowWorkTimeOnly As Boolean
        Public Property CompressWeekend As Boolean = True
        Public Property CellsAutoHeight As Boolean
        ''' <summary>Number of visible day columns (Month: 7 per row).</summary>
        Friend Overridable ReadOnly Property Days(start As Date) As Integer
            Get
                Return 7
            End Get
        End Property
        Friend Overridable Function FirstDay(start As Date) As Date
            Return start.Date
        End Function
        ''' <summary>Start after one step forward (+1) or back (-1).</summary>
        Friend Overridable Function Move(start As Date, dir As Integer) As Date
            Return FirstDay(start).AddDays(dir * Days(start))
        End Function
        Public Function GetVisibleIntervals() As TimeIntervalCollection
            Dim r As New TimeIntervalCollection
            Dim d0 = FirstDay(Control.Start)
            For i = 0 To Days(Control.Start) - 1
                r.Add(New TimeInterval(d0.AddDays(i), d0.AddDays(i + 1)))
            Next
            Return r
        End Function
        ''' <summary>
        ''' Weeks here always begin on Monday: (DayOfWeek + 6) Mod 7 is 0 for a Monday and 6 for a
        ''' Sunday, so a Sunday steps back 6 days and a Wednesday 2. DevExpress instead takes the
        ''' first day of the week from the control's options or the culture.
        ''' </summary>
        Protected Shared Function WeekStart(d As Date) As Date
            Return d.Date.AddDays(-((d.DayOfWeek + 6) Mod 7))
        End Function
    End Class

    Public Class DayView
        Inherits SchedulerViewBase
        Public Property DayCount As Integer = 1
        Public Overrides ReadOnly Property Type As SchedulerViewType = SchedulerViewType.Day
        Public Overrides ReadOnly Property Caption As String = "Tag"
        Friend Overrides ReadOnly Property Days(start As Date) As Integer
            Get
                Return Math.Max(1, DayCount)
            End Get
        End Property
    End Class
    Public Class WorkWeekView
        Inherits SchedulerViewBase
        Public Overrides ReadOnly Property Type As SchedulerViewType = SchedulerViewType.WorkWeek
        Public Overrides ReadOnly Property Caption As String = "Arbeitswoche"
        ''' <summary>
        ''' Always the five days from Monday, whatever the work days are; DevExpress derives the
        ''' work week from the control's work-day settings.
        ''' </summary>
        Friend Overrides ReadOnly Property Days(start As Date) As Integer
            Get
                Return 5
            End Get
        End Property
        Friend Overrides Function FirstDay(start As Date) As Date
            Return WeekStart(start)
        End Function
        Friend Overrides Function Move(start As Date, dir As Integer) As Date
            Return WeekStart(start).AddDays(7 * dir)
        End Function
    End Class
    Public Class FullWeekView
        Inherits WorkWeekView
        Public Overrides ReadOnly Property Type As SchedulerViewType = SchedulerViewType.FullWeek
        Public Overrides ReadOnly Property Caption As String = "Woche"
        Friend Overrides ReadOnly Property Days(start As Date) As Integer
            Get
                Return 7
            End Get
        End Property
    End Class
    Public Class WeekView
        Inherits FullWeekView
        Public Overrides ReadOnly Property Type As SchedulerViewType = SchedulerViewType.Week
    End Class
    Public Class MonthView
        Inherits FullWeekView
        Public Property WeekCount As Integer = 5
        Public Overrides ReadOnly Property Type As SchedulerViewType = SchedulerViewType.Month
        Public Overrides ReadOnly Property Caption As String = "Monat"
        ''' <summary>The whole weeks that cover the month of start.</summary>
        Friend Overrides ReadOnly Property Days(start As Date) As Integer
            Get
                ' WeekCount is ignored, unlike DevExpress, where it sets how many weeks are shown;
                ' here the count is the month of start in whole weeks. For a 31-day month whose
                ' 1st is a Wednesday, FirstDay is the Monday two days before, 33 days lie before
                ' the next month's 1st, and Ceiling(33 / 7) = 5 weeks gives 35 days.
                Dim last = New Date(start.Year, start.Month, 1).AddMonths(1)
                Return CInt(Math.Ceiling((last - FirstDay(start)).Days / 7)) * 7
            End Get
        End Property
        Friend Overrides Function FirstDay(start As Date) As Date
            Return WeekStart(New Date(start.Year, start.Month, 1))
        End Function
        Friend Overrides Function Move(start As Date, dir As Integer) As Date
            Return New Date(start.Year, start.Month, 1).AddMonths(dir)
        End Function
    End Class
    Public Class TimelineView
        Inherits SchedulerViewBase
        Public Overrides ReadOnly Property Type As SchedulerViewType = SchedulerViewType.Timeline
        Public Overrides ReadOnly Property Caption As String = "Zeitachse"
        Friend Property ScaleDays As Integer = 7
        Friend Overrides ReadOnly Property Days(start As Date) As Integer
            Get
                Return ScaleDays
            End Get
        End Property
    End Class
    Public Class GanttView
        Inherits TimelineView
        Public Overrides ReadOnly Property Type As SchedulerViewType = SchedulerViewType.Gantt
        Public Overrides ReadOnly Property Caption As String = "Gantt"
    End Class
    Public Class AgendaView
        Inherits SchedulerViewBase
        Public Overrides ReadOnly Property Type As SchedulerViewType = SchedulerViewType.Agenda
        Public Overrides ReadOnly Property Caption As String = "Agenda"
    End Class

    Public Class SchedulerViewRepository
        Public ReadOnly Property DayView As New DayView
        Public ReadOnly Property WorkWeekView As New WorkWeekView
        Public ReadOnly Property WeekView As New WeekView
        Public ReadOnly Property FullWeekView As New FullWeekView
        Public ReadOnly Property MonthView As New MonthView
        Public ReadOnly Property TimelineView As New TimelineView
        Public ReadOnly Property GanttView As New GanttView
        Public ReadOnly Property AgendaView As New AgendaView
        Friend ReadOnly Property All As SchedulerViewBase()
            Get
                Return {DayView, WorkWeekView, WeekView, FullWeekView, MonthView, TimelineView, GanttView, AgendaView}
            End Get
        End Property
        Friend Function GetView(t As SchedulerViewType) As SchedulerViewBase
            Return If(All.FirstOrDefault(Function(v) v.Type = t), DayView)
        End Function
    End Class

    Public Class SchedulerOptionsCustomization
        Public Property AllowAppointmentCopy As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentCreate As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDelete As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDrag As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDragBetweenResources As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentEdit As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentResize As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowInplaceEditor As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowDisplayAppointmentDependencyForm As AllowDisplayAppointmentDependencyForm
        Public Property AllowDisplayAppointmentForm As AllowDisplayAppointmentForm
    End Class
    Public Class NavigationButtonOptions
        Public Property NextCaption As String = "Nächster Termin"
        Public Property PrevCaption As String = "Vorheriger Termin"
    End Class
    Public Class ResourceHeaderOptions
        Public Property ImageAlign As HeaderImageAlign
        Public Property ImageInterpolationMode As Drawing2D.InterpolationMode
        Public Property RotateCaption As Boolean = True
    End Class
    Public Class SchedulerOptionsView
        Public ReadOnly Property NavigationButtons As New NavigationButtonOptions
        Public ReadOnly Property ResourceHeaders As New ResourceHeaderOptions
    End Class
    Public Class SchedulerOptionsBehavior
        Public Property ShowRemindersForm As Boolean = True
    End Class
    Public Class SchedulerOptionsRangeControl
        Public Property AllowChangeActiveView As Boolean = True
    End Class
End Namespace
