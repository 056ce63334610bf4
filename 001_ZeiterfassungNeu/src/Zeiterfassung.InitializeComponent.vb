Partial Public Class Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TimeRuler1 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim TimeRuler2 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Zeiterfassung))
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItem1 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem2 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem3 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim TimeRuler3 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim TimeRuler4 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim TimeRuler5 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.SchedulerControl1 = New DevExpress.XtraScheduler.SchedulerControl()
        Me.SchedulerStorage1 = New DevExpress.XtraScheduler.SchedulerStorage(Me.components)
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnConfigDB = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.btnConfigMitarbeiter = New DevExpress.XtraBars.BarButtonItem()
        Me.btnConfigBenutzergruppen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnConfigStatus = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.EditAppointmentQueryItem1 = New DevExpress.XtraScheduler.UI.EditAppointmentQueryItem()
        Me.EditOccurrenceUICommandItem1 = New DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem()
        Me.EditSeriesUICommandItem1 = New DevExpress.XtraScheduler.UI.EditSeriesUICommandItem()
        Me.DeleteAppointmentsItem1 = New DevExpress.XtraScheduler.UI.DeleteAppointmentsItem()
        Me.DeleteOccurrenceItem1 = New DevExpress.XtraScheduler.UI.DeleteOccurrenceItem()
        Me.DeleteSeriesItem1 = New DevExpress.XtraScheduler.UI.DeleteSeriesItem()
        Me.SplitAppointmentItem1 = New DevExpress.XtraScheduler.UI.SplitAppointmentItem()
        Me.ChangeAppointmentStatusItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentStatusItem()
        Me.ChangeAppointmentLabelItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem()
        Me.ToggleRecurrenceItem1 = New DevExpress.XtraScheduler.UI.ToggleRecurrenceItem()
        Me.ChangeAppointmentReminderItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentReminderItem()
        Me.RepositoryItemDuration1 = New DevExpress.XtraScheduler.UI.RepositoryItemDuration()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem()
        Me.PrintItem1 = New DevExpress.XtraScheduler.UI.PrintItem()
        Me.PrintPageSetupItem1 = New DevExpress.XtraScheduler.UI.PrintPageSetupItem()
        Me.PrintPreviewItem1 = New DevExpress.XtraScheduler.UI.PrintPreviewItem()
        Me.SaveScheduleItem1 = New DevExpress.XtraScheduler.UI.SaveScheduleItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.OpenScheduleItem1 = New DevExpress.XtraScheduler.UI.OpenScheduleItem()
        Me.NewAppointmentItem1 = New DevExpress.XtraScheduler.UI.NewAppointmentItem()
        Me.NewRecurringAppointmentItem1 = New DevExpress.XtraScheduler.UI.NewRecurringAppointmentItem()
        Me.NavigateViewBackwardItem1 = New DevExpress.XtraScheduler.UI.NavigateViewBackwardItem()
        Me.NavigateViewForwardItem1 = New DevExpress.XtraScheduler.UI.NavigateViewForwardItem()
        Me.GotoTodayItem1 = New DevExpress.XtraScheduler.UI.GotoTodayItem()
        Me.ViewZoomInItem1 = New DevExpress.XtraScheduler.UI.ViewZoomInItem()
        Me.ViewZoomOutItem1 = New DevExpress.XtraScheduler.UI.ViewZoomOutItem()
        Me.SwitchToDayViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToDayViewItem()
        Me.SwitchToWorkWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem()
        Me.SwitchToWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToWeekViewItem()
        Me.SwitchToMonthViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToMonthViewItem()
        Me.SwitchToTimelineViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToTimelineViewItem()
        Me.SwitchToGanttViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToGanttViewItem()
        Me.GroupByNoneItem1 = New DevExpress.XtraScheduler.UI.GroupByNoneItem()
        Me.GroupByDateItem1 = New DevExpress.XtraScheduler.UI.GroupByDateItem()
        Me.GroupByResourceItem1 = New DevExpress.XtraScheduler.UI.GroupByResourceItem()
        Me.SwitchTimeScalesItem2 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesItem()
        Me.ChangeScaleWidthItem2 = New DevExpress.XtraScheduler.UI.ChangeScaleWidthItem()
        Me.RepositoryItemSpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.SwitchTimeScalesCaptionItem2 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesCaptionItem()
        Me.SwitchCompressWeekendItem2 = New DevExpress.XtraScheduler.UI.SwitchCompressWeekendItem()
        Me.SwitchShowWorkTimeOnlyItem2 = New DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem()
        Me.SwitchCellsAutoHeightItem2 = New DevExpress.XtraScheduler.UI.SwitchCellsAutoHeightItem()
        Me.ChangeSnapToCellsUIItem2 = New DevExpress.XtraScheduler.UI.ChangeSnapToCellsUIItem()
        Me.BarSubItem5 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem6 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem18 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem19 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem20 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarEditItem1 = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.BarButtonItem21 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem22 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem23 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem7 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem8 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem25 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem24 = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnUpdate = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem30 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem27 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem28 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem29 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem31 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem32 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem33 = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenu4 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarButtonItem34 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem35 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem36 = New DevExpress.XtraBars.BarButtonItem()
        Me.GalleryDropDown1 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.SYRINEXAuswertungen = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem37 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem38 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem39 = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenu5 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarSubItem9 = New DevExpress.XtraBars.BarSubItem()
        Me.BtnViews = New DevExpress.XtraBars.BarSubItem()
        Me.BtnViewDayView = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnViewArbeitswoche = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnViewWochenView = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnViewTabellenansicht = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnViewEinzelnachweis = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnViewDiagrammAnsicht = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnViewGanttAnsicht = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonGalleryBarItem1 = New DevExpress.XtraBars.RibbonGalleryBarItem()
        Me.BarSubItem11 = New DevExpress.XtraBars.BarSubItem()
        Me.BtnViewTagesnachweis = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem48 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem49 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem50 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem51 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem52 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem53 = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnOpenHandbuch = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SchedulerBarController1 = New DevExpress.XtraScheduler.UI.SchedulerBarController(Me.components)
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnViewTagesansicht = New DevExpress.XtraEditors.SimpleButton()
        Me.DashboardViewer2 = New DevExpress.DashboardWin.DashboardViewer(Me.components)
        Me.btnViewWochenansicht = New DevExpress.XtraEditors.SimpleButton()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit()
        Me.LCMain = New DevExpress.XtraLayout.LayoutControl()
        Me.Ressourcenverwaltung1 = New Ressourcenverwaltung()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DashboardViewer1 = New DevExpress.DashboardWin.DashboardViewer(Me.components)
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl()
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.SchedulerControl2 = New DevExpress.XtraScheduler.SchedulerControl()
        Me.SchedulerStorage2 = New DevExpress.XtraScheduler.SchedulerStorage(Me.components)
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DateEdit2 = New DevExpress.XtraEditors.DateEdit()
        Me.DatumDashboardVon = New DevExpress.XtraEditors.DateEdit()
        Me.DateNavigator1 = New DevExpress.XtraScheduler.DateNavigator()
        Me.filterControlForAppointments = New DevExpress.XtraEditors.FilterControl()
        Me.DatumDashboardBis = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup13 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabControlMain = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.lcgMainZeiterfassung = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lcgMainGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciMainScheduler = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgMainDashboardViewer = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgDatumGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciDatumVon = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciDatumBis = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciFilter = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgDatumNavigator = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem8 = New DevExpress.XtraLayout.SplitterItem()
        Me.SplitterItem6 = New DevExpress.XtraLayout.SplitterItem()
        Me.lcgMitarbeiterliste = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem7 = New DevExpress.XtraLayout.SplitterItem()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.lcgZeitinfo = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciAuswertungVon = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciAuswertungBis = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgAuswertung = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lcgMainAdminUebersicht = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgMainTerminAnfragen = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup4 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.lcgBestaetigteAntraege = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciBestaetigteAntraege = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgAbgelehtneAntraege = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciAbgelehnteAntraege = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem()
        Me.SplitterItem2 = New DevExpress.XtraLayout.SplitterItem()
        Me.lcgAntraegeKalender = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciKalenderUebersicht = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgAusstehendeAntraege = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lciAusstehendeAntraege = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcgMainRessourcenVerwaltung = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TimeScaleBar1 = New DevExpress.XtraScheduler.UI.TimeScaleBar()
        Me.SwitchTimeScalesItem1 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesItem()
        Me.ChangeScaleWidthItem1 = New DevExpress.XtraScheduler.UI.ChangeScaleWidthItem()
        Me.SwitchTimeScalesCaptionItem1 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesCaptionItem()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.LayoutBar1 = New DevExpress.XtraScheduler.UI.LayoutBar()
        Me.SwitchCompressWeekendItem1 = New DevExpress.XtraScheduler.UI.SwitchCompressWeekendItem()
        Me.SwitchShowWorkTimeOnlyItem1 = New DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem()
        Me.SwitchCellsAutoHeightItem1 = New DevExpress.XtraScheduler.UI.SwitchCellsAutoHeightItem()
        Me.ChangeSnapToCellsUIItem1 = New DevExpress.XtraScheduler.UI.ChangeSnapToCellsUIItem()
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PopupMenu3 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DashboardViewer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LCMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LCMain.SuspendLayout()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DashboardViewer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerStorage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumDashboardVon.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumDashboardVon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateNavigator1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumDashboardBis.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumDashboardBis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgMainZeiterfassung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgMainGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciMainScheduler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgMainDashboardViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgDatumGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciDatumVon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciDatumBis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgDatumNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgMitarbeiterliste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgZeitinfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciAuswertungVon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciAuswertungBis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgAuswertung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgMainAdminUebersicht, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgMainTerminAnfragen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgBestaetigteAntraege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciBestaetigteAntraege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgAbgelehtneAntraege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciAbgelehnteAntraege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgAntraegeKalender, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciKalenderUebersicht, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgAusstehendeAntraege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciAusstehendeAntraege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgMainRessourcenVerwaltung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        Me.BarAndDockingController1.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.BarAndDockingController1.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'SchedulerControl1
        '
        Me.SchedulerControl1.DataStorage = Me.SchedulerStorage1
        Me.SchedulerControl1.GroupType = DevExpress.XtraScheduler.SchedulerGroupType.Resource
        Me.SchedulerControl1.LimitInterval.Duration = System.TimeSpan.Parse("112928.00:00:00")
        Me.SchedulerControl1.Location = New System.Drawing.Point(292, 126)
        Me.SchedulerControl1.LookAndFeel.SkinName = "Office 2013"
        Me.SchedulerControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SchedulerControl1.MenuManager = Me.RibbonControl1
        Me.SchedulerControl1.Name = "SchedulerControl1"
        Me.SchedulerControl1.OptionsCustomization.AllowAppointmentCopy = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl1.OptionsCustomization.AllowAppointmentCreate = DevExpress.XtraScheduler.UsedAppointmentType.NonRecurring
        Me.SchedulerControl1.OptionsCustomization.AllowAppointmentDelete = CType(5, DevExpress.XtraScheduler.UsedAppointmentType)
        Me.SchedulerControl1.OptionsCustomization.AllowAppointmentDrag = DevExpress.XtraScheduler.UsedAppointmentType.NonRecurring
        Me.SchedulerControl1.OptionsCustomization.AllowAppointmentDragBetweenResources = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl1.OptionsCustomization.AllowAppointmentResize = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl1.OptionsCustomization.AllowDisplayAppointmentDependencyForm = DevExpress.XtraScheduler.AllowDisplayAppointmentDependencyForm.Never
        Me.SchedulerControl1.OptionsCustomization.AllowInplaceEditor = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl1.OptionsView.NavigationButtons.NextCaption = "Nächster Eintrag"
        Me.SchedulerControl1.OptionsView.NavigationButtons.PrevCaption = "Vorheriger Eintrag"
        Me.SchedulerControl1.OptionsView.ResourceHeaders.ImageAlign = CType(1, DevExpress.XtraScheduler.HeaderImageAlign)
        Me.SchedulerControl1.OptionsView.ResourceHeaders.ImageInterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High
        Me.SchedulerControl1.OptionsView.ResourceHeaders.RotateCaption = False
        Me.SchedulerControl1.Size = New System.Drawing.Size(899, 350)
        Me.SchedulerControl1.Start = New Date(2014, 9, 2, 0, 0, 0, 0)
        Me.SchedulerControl1.TabIndex = 6
        Me.SchedulerControl1.Text = "+"
        Me.SchedulerControl1.Views.DayView.AppointmentDisplayOptions.AppointmentAutoHeight = True
        Me.SchedulerControl1.Views.DayView.AppointmentDisplayOptions.ContinueArrowDisplayType = CType(0, DevExpress.XtraScheduler.AppointmentContinueArrowDisplayType)
        Me.SchedulerControl1.Views.DayView.AppointmentDisplayOptions.EndTimeVisibility = DevExpress.XtraScheduler.AppointmentTimeVisibility.Always
        Me.SchedulerControl1.Views.DayView.AppointmentDisplayOptions.ShowRecurrence = False
        Me.SchedulerControl1.Views.DayView.AppointmentDisplayOptions.ShowReminder = False
        Me.SchedulerControl1.Views.DayView.AppointmentDisplayOptions.SnapToCellsMode = DevExpress.XtraScheduler.AppointmentSnapToCellsMode.Disabled
        Me.SchedulerControl1.Views.DayView.AppointmentDisplayOptions.StartTimeVisibility = DevExpress.XtraScheduler.AppointmentTimeVisibility.Always
        Me.SchedulerControl1.Views.DayView.AppointmentDisplayOptions.TimeDisplayType = DevExpress.XtraScheduler.AppointmentTimeDisplayType.Clock
        Me.SchedulerControl1.Views.DayView.DayCount = 9
        Me.SchedulerControl1.Views.DayView.TimeRulers.Add(TimeRuler1)
        Me.SchedulerControl1.Views.GanttView.AppointmentDisplayOptions.SnapToCellsMode = DevExpress.XtraScheduler.AppointmentSnapToCellsMode.Disabled
        Me.SchedulerControl1.Views.GanttView.Enabled = False
        Me.SchedulerControl1.Views.TimelineView.AppointmentDisplayOptions.SnapToCellsMode = DevExpress.XtraScheduler.AppointmentSnapToCellsMode.Disabled
        Me.SchedulerControl1.Views.WorkWeekView.AppointmentDisplayOptions.SnapToCellsMode = DevExpress.XtraScheduler.AppointmentSnapToCellsMode.Disabled
        Me.SchedulerControl1.Views.WorkWeekView.TimeRulers.Add(TimeRuler2)
        '
        'SchedulerStorage1
        '
        Me.SchedulerStorage1.AppointmentDependencies.AutoReload = False
        Me.SchedulerStorage1.Appointments.AutoReload = False
        Me.SchedulerStorage1.Resources.AutoReload = False
        Me.SchedulerStorage1.Resources.ColorSaving = DevExpress.XtraScheduler.ColorSavingType.Color
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AutoHideEmptyItems = True
        Me.RibbonControl1.Controller = Me.BarAndDockingController1
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.BarButtonItem2, Me.BarButtonItem1, Me.BarButtonItem3, Me.BarButtonItem4, Me.btnConfigDB, Me.BarSubItem1, Me.btnConfigStatus, Me.btnConfigMitarbeiter, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarSubItem2, Me.BarButtonItem9, Me.btnConfigBenutzergruppen, Me.BarButtonItem11, Me.EditAppointmentQueryItem1, Me.EditOccurrenceUICommandItem1, Me.EditSeriesUICommandItem1, Me.DeleteAppointmentsItem1, Me.DeleteOccurrenceItem1, Me.DeleteSeriesItem1, Me.SplitAppointmentItem1, Me.ChangeAppointmentStatusItem1, Me.ChangeAppointmentLabelItem1, Me.ToggleRecurrenceItem1, Me.ChangeAppointmentReminderItem1, Me.BarButtonItem5, Me.BarSubItem3, Me.BarButtonItem6, Me.OpenScheduleItem1, Me.SaveScheduleItem1, Me.PrintPreviewItem1, Me.PrintItem1, Me.PrintPageSetupItem1, Me.NewAppointmentItem1, Me.NewRecurringAppointmentItem1, Me.NavigateViewBackwardItem1, Me.NavigateViewForwardItem1, Me.GotoTodayItem1, Me.ViewZoomInItem1, Me.ViewZoomOutItem1, Me.SwitchToDayViewItem1, Me.SwitchToWorkWeekViewItem1, Me.SwitchToWeekViewItem1, Me.SwitchToMonthViewItem1, Me.SwitchToTimelineViewItem1, Me.SwitchToGanttViewItem1, Me.GroupByNoneItem1, Me.GroupByDateItem1, Me.GroupByResourceItem1, Me.SwitchTimeScalesItem2, Me.ChangeScaleWidthItem2, Me.SwitchTimeScalesCaptionItem2, Me.SwitchCompressWeekendItem2, Me.SwitchShowWorkTimeOnlyItem2, Me.SwitchCellsAutoHeightItem2, Me.ChangeSnapToCellsUIItem2, Me.BarSubItem5, Me.BarButtonItem10, Me.BarButtonItem12, Me.BarButtonItem13, Me.BarButtonItem14, Me.BarButtonItem15, Me.BarButtonItem16, Me.BarButtonItem17, Me.BarSubItem6, Me.BarButtonItem18, Me.BarButtonItem19, Me.BarButtonItem20, Me.BarEditItem1, Me.BarButtonItem21, Me.BarButtonItem22, Me.BarButtonItem23, Me.BarSubItem7, Me.BarSubItem8, Me.BarButtonItem24, Me.BarButtonItem25, Me.BtnUpdate, Me.BarButtonItem27, Me.BarButtonItem28, Me.BarButtonItem29, Me.BarButtonItem30, Me.BarButtonItem31, Me.BarButtonItem32, Me.BarButtonItem33, Me.BarButtonItem34, Me.BarButtonItem35, Me.BarButtonItem36, Me.SYRINEXAuswertungen, Me.BarButtonItem37, Me.BarButtonItem38, Me.BarButtonItem39, Me.BarSubItem9, Me.BtnViews, Me.BtnViewDayView, Me.BtnViewArbeitswoche, Me.BtnViewWochenView, Me.BtnViewTabellenansicht, Me.BtnViewEinzelnachweis, Me.BtnViewDiagrammAnsicht, Me.BtnViewGanttAnsicht, Me.RibbonGalleryBarItem1, Me.BarSubItem11, Me.BtnViewTagesnachweis, Me.BarButtonItem48, Me.BarButtonItem49, Me.BarButtonItem50, Me.BarButtonItem51, Me.BarButtonItem52, Me.BarButtonItem53, Me.BtnOpenHandbuch})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 123
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.RibbonPage2})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDuration1, Me.RepositoryItemSpinEdit2, Me.RepositoryItemTextEdit1})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2013
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowDisplayOptionsMenuButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1449, 150)
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 1
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.ActAsDropDown = True
        Me.BarButtonItem1.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItem1.Caption = "Einstellungen"
        Me.BarButtonItem1.DropDownControl = Me.PopupMenu1
        Me.BarButtonItem1.Id = 3
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem4)})
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "BarButtonItem4"
        Me.BarButtonItem4.Id = 5
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Datenbank"
        Me.BarButtonItem3.Id = 4
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'btnConfigDB
        '
        Me.btnConfigDB.Caption = "Datenbank und E-Mail verwalten"
        Me.btnConfigDB.Id = 6
        Me.btnConfigDB.ImageOptions.Image = CType(resources.GetObject("btnConfigDB.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfigDB.ImageOptions.LargeImage = CType(resources.GetObject("btnConfigDB.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnConfigDB.Name = "btnConfigDB"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Einstellungen"
        Me.BarSubItem1.Id = 7
        Me.BarSubItem1.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.BarSubItem1.ImageOptions.Image = CType(resources.GetObject("BarSubItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnConfigDB, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnConfigMitarbeiter, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnConfigBenutzergruppen, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem12)})
        Me.BarSubItem1.Name = "BarSubItem1"
        Me.BarSubItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btnConfigMitarbeiter
        '
        Me.btnConfigMitarbeiter.Caption = "Mitarbeiter verwalten"
        Me.btnConfigMitarbeiter.Id = 9
        Me.btnConfigMitarbeiter.ImageOptions.Image = CType(resources.GetObject("btnConfigMitarbeiter.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfigMitarbeiter.ImageOptions.LargeImage = CType(resources.GetObject("btnConfigMitarbeiter.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnConfigMitarbeiter.Name = "btnConfigMitarbeiter"
        '
        'btnConfigBenutzergruppen
        '
        Me.btnConfigBenutzergruppen.Caption = "Benutzergruppen verwalten"
        Me.btnConfigBenutzergruppen.Id = 15
        Me.btnConfigBenutzergruppen.ImageOptions.Image = CType(resources.GetObject("btnConfigBenutzergruppen.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfigBenutzergruppen.ImageOptions.LargeImage = CType(resources.GetObject("btnConfigBenutzergruppen.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnConfigBenutzergruppen.Name = "btnConfigBenutzergruppen"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "Gründe verwalten"
        Me.BarButtonItem12.Id = 70
        Me.BarButtonItem12.ImageOptions.Image = CType(resources.GetObject("BarButtonItem12.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem12.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem12.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'btnConfigStatus
        '
        Me.btnConfigStatus.Caption = "Gründe verwalten"
        Me.btnConfigStatus.Id = 8
        Me.btnConfigStatus.ImageOptions.Image = CType(resources.GetObject("btnConfigStatus.ImageOptions.Image"), System.Drawing.Image)
        Me.btnConfigStatus.ImageOptions.LargeImage = CType(resources.GetObject("btnConfigStatus.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnConfigStatus.Name = "btnConfigStatus"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "Zeitprofile verwalten"
        Me.BarButtonItem7.Id = 10
        Me.BarButtonItem7.ImageOptions.Image = CType(resources.GetObject("BarButtonItem7.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem7.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem7.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "BarButtonItem8"
        Me.BarButtonItem8.Id = 11
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Style ändern"
        Me.BarSubItem2.Id = 12
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButtonItem9.Caption = "Daten aktualisieren"
        Me.BarButtonItem9.Id = 14
        Me.BarButtonItem9.ImageOptions.Image = CType(resources.GetObject("BarButtonItem9.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem9.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem9.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "Einstellungen"
        Me.BarButtonItem11.Id = 17
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'EditAppointmentQueryItem1
        '
        Me.EditAppointmentQueryItem1.Id = 18
        Me.EditAppointmentQueryItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.EditOccurrenceUICommandItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.EditSeriesUICommandItem1)})
        Me.EditAppointmentQueryItem1.Name = "EditAppointmentQueryItem1"
        Me.EditAppointmentQueryItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'EditOccurrenceUICommandItem1
        '
        Me.EditOccurrenceUICommandItem1.Id = 19
        Me.EditOccurrenceUICommandItem1.Name = "EditOccurrenceUICommandItem1"
        '
        'EditSeriesUICommandItem1
        '
        Me.EditSeriesUICommandItem1.Id = 20
        Me.EditSeriesUICommandItem1.Name = "EditSeriesUICommandItem1"
        '
        'DeleteAppointmentsItem1
        '
        Me.DeleteAppointmentsItem1.Id = 21
        Me.DeleteAppointmentsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteOccurrenceItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteSeriesItem1)})
        Me.DeleteAppointmentsItem1.Name = "DeleteAppointmentsItem1"
        Me.DeleteAppointmentsItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'DeleteOccurrenceItem1
        '
        Me.DeleteOccurrenceItem1.Id = 22
        Me.DeleteOccurrenceItem1.Name = "DeleteOccurrenceItem1"
        '
        'DeleteSeriesItem1
        '
        Me.DeleteSeriesItem1.Id = 23
        Me.DeleteSeriesItem1.Name = "DeleteSeriesItem1"
        '
        'SplitAppointmentItem1
        '
        Me.SplitAppointmentItem1.Id = 24
        Me.SplitAppointmentItem1.Name = "SplitAppointmentItem1"
        '
        'ChangeAppointmentStatusItem1
        '
        Me.ChangeAppointmentStatusItem1.Id = 25
        Me.ChangeAppointmentStatusItem1.Name = "ChangeAppointmentStatusItem1"
        '
        'ChangeAppointmentLabelItem1
        '
        Me.ChangeAppointmentLabelItem1.Id = 26
        Me.ChangeAppointmentLabelItem1.Name = "ChangeAppointmentLabelItem1"
        '
        'ToggleRecurrenceItem1
        '
        Me.ToggleRecurrenceItem1.Id = 27
        Me.ToggleRecurrenceItem1.Name = "ToggleRecurrenceItem1"
        '
        'ChangeAppointmentReminderItem1
        '
        Me.ChangeAppointmentReminderItem1.Edit = Me.RepositoryItemDuration1
        Me.ChangeAppointmentReminderItem1.Id = 28
        Me.ChangeAppointmentReminderItem1.Name = "ChangeAppointmentReminderItem1"
        Me.ChangeAppointmentReminderItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.Caption
        '
        'RepositoryItemDuration1
        '
        Me.RepositoryItemDuration1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RepositoryItemDuration1.AutoHeight = False
        Me.RepositoryItemDuration1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDuration1.DisabledStateText = Nothing
        Me.RepositoryItemDuration1.LookAndFeel.SkinName = "Office 2013"
        Me.RepositoryItemDuration1.Name = "RepositoryItemDuration1"
        Me.RepositoryItemDuration1.NullValuePromptShowForEmptyValue = True
        Me.RepositoryItemDuration1.ShowEmptyItem = True
        Me.RepositoryItemDuration1.ValidateOnEnterKey = True
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Aktion"
        Me.BarButtonItem5.Id = 29
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "Drucken / exportieren"
        Me.BarSubItem3.Id = 30
        Me.BarSubItem3.ImageOptions.Image = CType(resources.GetObject("BarSubItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PrintItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PrintPageSetupItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PrintPreviewItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SaveScheduleItem1)})
        Me.BarSubItem3.Name = "BarSubItem3"
        Me.BarSubItem3.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'PrintItem1
        '
        Me.PrintItem1.Id = 32
        Me.PrintItem1.Name = "PrintItem1"
        '
        'PrintPageSetupItem1
        '
        Me.PrintPageSetupItem1.Id = 33
        Me.PrintPageSetupItem1.Name = "PrintPageSetupItem1"
        '
        'PrintPreviewItem1
        '
        Me.PrintPreviewItem1.Id = 34
        Me.PrintPreviewItem1.Name = "PrintPreviewItem1"
        '
        'SaveScheduleItem1
        '
        Me.SaveScheduleItem1.Caption = "speichern als (.ics)"
        Me.SaveScheduleItem1.Id = 36
        Me.SaveScheduleItem1.Name = "SaveScheduleItem1"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Drucken"
        Me.BarButtonItem6.Id = 31
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'OpenScheduleItem1
        '
        Me.OpenScheduleItem1.Id = 35
        Me.OpenScheduleItem1.Name = "OpenScheduleItem1"
        '
        'NewAppointmentItem1
        '
        Me.NewAppointmentItem1.Id = 37
        Me.NewAppointmentItem1.Name = "NewAppointmentItem1"
        '
        'NewRecurringAppointmentItem1
        '
        Me.NewRecurringAppointmentItem1.Id = 38
        Me.NewRecurringAppointmentItem1.Name = "NewRecurringAppointmentItem1"
        '
        'NavigateViewBackwardItem1
        '
        Me.NavigateViewBackwardItem1.Id = 39
        Me.NavigateViewBackwardItem1.Name = "NavigateViewBackwardItem1"
        '
        'NavigateViewForwardItem1
        '
        Me.NavigateViewForwardItem1.Id = 40
        Me.NavigateViewForwardItem1.Name = "NavigateViewForwardItem1"
        '
        'GotoTodayItem1
        '
        Me.GotoTodayItem1.Id = 41
        Me.GotoTodayItem1.Name = "GotoTodayItem1"
        '
        'ViewZoomInItem1
        '
        Me.ViewZoomInItem1.Id = 42
        Me.ViewZoomInItem1.Name = "ViewZoomInItem1"
        '
        'ViewZoomOutItem1
        '
        Me.ViewZoomOutItem1.Id = 43
        Me.ViewZoomOutItem1.Name = "ViewZoomOutItem1"
        '
        'SwitchToDayViewItem1
        '
        Me.SwitchToDayViewItem1.Id = 44
        Me.SwitchToDayViewItem1.Name = "SwitchToDayViewItem1"
        '
        'SwitchToWorkWeekViewItem1
        '
        Me.SwitchToWorkWeekViewItem1.Id = 45
        Me.SwitchToWorkWeekViewItem1.Name = "SwitchToWorkWeekViewItem1"
        '
        'SwitchToWeekViewItem1
        '
        Me.SwitchToWeekViewItem1.Id = 46
        Me.SwitchToWeekViewItem1.Name = "SwitchToWeekViewItem1"
        '
        'SwitchToMonthViewItem1
        '
        Me.SwitchToMonthViewItem1.Id = 47
        Me.SwitchToMonthViewItem1.Name = "SwitchToMonthViewItem1"
        '
        'SwitchToTimelineViewItem1
        '
        Me.SwitchToTimelineViewItem1.Id = 48
        Me.SwitchToTimelineViewItem1.Name = "SwitchToTimelineViewItem1"
        '
        'SwitchToGanttViewItem1
        '
        Me.SwitchToGanttViewItem1.Id = 49
        Me.SwitchToGanttViewItem1.Name = "SwitchToGanttViewItem1"
        '
        'GroupByNoneItem1
        '
        Me.GroupByNoneItem1.Id = 50
        Me.GroupByNoneItem1.Name = "GroupByNoneItem1"
        '
        'GroupByDateItem1
        '
        Me.GroupByDateItem1.Id = 51
        Me.GroupByDateItem1.Name = "GroupByDateItem1"
        '
        'GroupByResourceItem1
        '
        Me.GroupByResourceItem1.Id = 52
        Me.GroupByResourceItem1.Name = "GroupByResourceItem1"
        '
        'SwitchTimeScalesItem2
        '
        Me.SwitchTimeScalesItem2.Id = 66
        Me.SwitchTimeScalesItem2.ImageOptions.Image = CType(resources.GetObject("SwitchTimeScalesItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.SwitchTimeScalesItem2.ImageOptions.LargeImage = CType(resources.GetObject("SwitchTimeScalesItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.SwitchTimeScalesItem2.Name = "SwitchTimeScalesItem2"
        '
        'ChangeScaleWidthItem2
        '
        Me.ChangeScaleWidthItem2.Edit = Me.RepositoryItemSpinEdit2
        Me.ChangeScaleWidthItem2.Id = 68
        Me.ChangeScaleWidthItem2.Name = "ChangeScaleWidthItem2"
        Me.ChangeScaleWidthItem2.UseCommandCaption = True
        '
        'RepositoryItemSpinEdit2
        '
        Me.RepositoryItemSpinEdit2.AutoHeight = False
        Me.RepositoryItemSpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSpinEdit2.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.RepositoryItemSpinEdit2.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.RepositoryItemSpinEdit2.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RepositoryItemSpinEdit2.Name = "RepositoryItemSpinEdit2"
        '
        'SwitchTimeScalesCaptionItem2
        '
        Me.SwitchTimeScalesCaptionItem2.Id = 67
        Me.SwitchTimeScalesCaptionItem2.Name = "SwitchTimeScalesCaptionItem2"
        '
        'SwitchCompressWeekendItem2
        '
        Me.SwitchCompressWeekendItem2.Id = 62
        Me.SwitchCompressWeekendItem2.Name = "SwitchCompressWeekendItem2"
        '
        'SwitchShowWorkTimeOnlyItem2
        '
        Me.SwitchShowWorkTimeOnlyItem2.Id = 63
        Me.SwitchShowWorkTimeOnlyItem2.ImageOptions.Image = CType(resources.GetObject("SwitchShowWorkTimeOnlyItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.SwitchShowWorkTimeOnlyItem2.ImageOptions.LargeImage = CType(resources.GetObject("SwitchShowWorkTimeOnlyItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.SwitchShowWorkTimeOnlyItem2.Name = "SwitchShowWorkTimeOnlyItem2"
        '
        'SwitchCellsAutoHeightItem2
        '
        Me.SwitchCellsAutoHeightItem2.Id = 65
        Me.SwitchCellsAutoHeightItem2.Name = "SwitchCellsAutoHeightItem2"
        '
        'ChangeSnapToCellsUIItem2
        '
        Me.ChangeSnapToCellsUIItem2.Id = 64
        Me.ChangeSnapToCellsUIItem2.ImageOptions.Image = CType(resources.GetObject("ChangeSnapToCellsUIItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.ChangeSnapToCellsUIItem2.ImageOptions.LargeImage = CType(resources.GetObject("ChangeSnapToCellsUIItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.ChangeSnapToCellsUIItem2.Name = "ChangeSnapToCellsUIItem2"
        '
        'BarSubItem5
        '
        Me.BarSubItem5.Caption = "Ansicht"
        Me.BarSubItem5.Id = 61
        Me.BarSubItem5.ImageOptions.Image = CType(resources.GetObject("BarSubItem5.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem5.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem5.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem5.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SwitchShowWorkTimeOnlyItem2, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeSnapToCellsUIItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.SwitchTimeScalesItem2)})
        Me.BarSubItem5.Name = "BarSubItem5"
        Me.BarSubItem5.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "BarButtonItem10"
        Me.BarButtonItem10.Id = 69
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Hilfe / Info"
        Me.BarButtonItem13.Id = 71
        Me.BarButtonItem13.ImageOptions.Image = CType(resources.GetObject("BarButtonItem13.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem13.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem13.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem13.Name = "BarButtonItem13"
        Me.BarButtonItem13.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Caption = "BarButtonItem14"
        Me.BarButtonItem14.Id = 72
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "Einstempeln/ Ausstempeln"
        Me.BarButtonItem15.Id = 75
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "Pause"
        Me.BarButtonItem16.Id = 76
        Me.BarButtonItem16.Name = "BarButtonItem16"
        '
        'BarButtonItem17
        '
        Me.BarButtonItem17.Caption = "BarButtonItem17"
        Me.BarButtonItem17.Id = 77
        Me.BarButtonItem17.Name = "BarButtonItem17"
        '
        'BarSubItem6
        '
        Me.BarSubItem6.Caption = "Actions"
        Me.BarSubItem6.Id = 78
        Me.BarSubItem6.ImageOptions.Image = CType(resources.GetObject("BarSubItem6.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem6.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem6.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem6.Name = "BarSubItem6"
        Me.BarSubItem6.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem18
        '
        Me.BarButtonItem18.Caption = "Benutzergebundene Einstellungen"
        Me.BarButtonItem18.Id = 79
        Me.BarButtonItem18.Name = "BarButtonItem18"
        '
        'BarButtonItem19
        '
        Me.BarButtonItem19.Caption = "neues Macros erstellen"
        Me.BarButtonItem19.Id = 80
        Me.BarButtonItem19.ImageOptions.Image = CType(resources.GetObject("BarButtonItem19.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem19.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem19.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem19.Name = "BarButtonItem19"
        '
        'BarButtonItem20
        '
        Me.BarButtonItem20.Caption = "Meine Macros öffnen"
        Me.BarButtonItem20.Id = 81
        Me.BarButtonItem20.ImageOptions.Image = CType(resources.GetObject("BarButtonItem20.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem20.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem20.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem20.Name = "BarButtonItem20"
        Me.BarButtonItem20.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarEditItem1
        '
        Me.BarEditItem1.Caption = "BarEditItem1"
        Me.BarEditItem1.Edit = Me.RepositoryItemTextEdit1
        Me.BarEditItem1.Id = 82
        Me.BarEditItem1.Name = "BarEditItem1"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'BarButtonItem21
        '
        Me.BarButtonItem21.ActAsDropDown = True
        Me.BarButtonItem21.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItem21.Caption = "Macros"
        Me.BarButtonItem21.Id = 83
        Me.BarButtonItem21.ImageOptions.Image = CType(resources.GetObject("BarButtonItem21.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem21.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem21.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem21.Name = "BarButtonItem21"
        Me.BarButtonItem21.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem22
        '
        Me.BarButtonItem22.ActAsDropDown = True
        Me.BarButtonItem22.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItem22.Caption = "Macros"
        Me.BarButtonItem22.Id = 84
        Me.BarButtonItem22.Name = "BarButtonItem22"
        '
        'BarButtonItem23
        '
        Me.BarButtonItem23.Caption = "BarButtonItem23"
        Me.BarButtonItem23.Id = 85
        Me.BarButtonItem23.Name = "BarButtonItem23"
        '
        'BarSubItem7
        '
        Me.BarSubItem7.Caption = "Macros"
        Me.BarSubItem7.Id = 86
        Me.BarSubItem7.ImageOptions.Image = My.Resources.task_16x16
        Me.BarSubItem7.ImageOptions.LargeImage = My.Resources.task_32x32
        Me.BarSubItem7.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem20), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem19)})
        Me.BarSubItem7.Name = "BarSubItem7"
        Me.BarSubItem7.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarSubItem8
        '
        Me.BarSubItem8.Caption = "Hilfe/Info"
        Me.BarSubItem8.Id = 87
        Me.BarSubItem8.ImageOptions.Image = My.Resources.info_16x16
        Me.BarSubItem8.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem25), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem24), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnUpdate), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.BarButtonItem30, "externe Kommunitkation (Webservice) bereitstellen", True)})
        Me.BarSubItem8.Name = "BarSubItem8"
        Me.BarSubItem8.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem25
        '
        Me.BarButtonItem25.Caption = "Einführung starten"
        Me.BarButtonItem25.Id = 89
        Me.BarButtonItem25.ImageOptions.Image = CType(resources.GetObject("BarButtonItem25.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem25.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem25.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem25.Name = "BarButtonItem25"
        '
        'BarButtonItem24
        '
        Me.BarButtonItem24.Caption = "Info..."
        Me.BarButtonItem24.Id = 88
        Me.BarButtonItem24.ImageOptions.Image = CType(resources.GetObject("BarButtonItem24.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem24.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem24.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem24.Name = "BarButtonItem24"
        Me.BarButtonItem24.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BtnUpdate
        '
        Me.BtnUpdate.Caption = "suche nach Updates"
        Me.BtnUpdate.Id = 91
        Me.BtnUpdate.ImageOptions.Image = CType(resources.GetObject("BtnUpdate.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnUpdate.ImageOptions.LargeImage = CType(resources.GetObject("BtnUpdate.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem30
        '
        Me.BarButtonItem30.Caption = "externe Kommunikation (Webservice) bereitstellen"
        Me.BarButtonItem30.Id = 95
        Me.BarButtonItem30.ImageOptions.Image = CType(resources.GetObject("BarButtonItem30.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem30.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem30.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem30.Name = "BarButtonItem30"
        Me.BarButtonItem30.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem27
        '
        Me.BarButtonItem27.Caption = " "
        Me.BarButtonItem27.Id = 92
        Me.BarButtonItem27.ImageOptions.Image = CType(resources.GetObject("BarButtonItem27.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem27.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem27.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem27.Name = "BarButtonItem27"
        Me.BarButtonItem27.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButtonItem28
        '
        Me.BarButtonItem28.Caption = "test"
        Me.BarButtonItem28.Id = 93
        Me.BarButtonItem28.Name = "BarButtonItem28"
        '
        'BarButtonItem29
        '
        Me.BarButtonItem29.Caption = "BarButtonItem29"
        Me.BarButtonItem29.Id = 94
        Me.BarButtonItem29.Name = "BarButtonItem29"
        '
        'BarButtonItem31
        '
        Me.BarButtonItem31.Caption = "test"
        Me.BarButtonItem31.Id = 96
        Me.BarButtonItem31.Name = "BarButtonItem31"
        '
        'BarButtonItem32
        '
        Me.BarButtonItem32.Caption = "BarButtonItem32"
        Me.BarButtonItem32.Id = 97
        Me.BarButtonItem32.Name = "BarButtonItem32"
        '
        'BarButtonItem33
        '
        Me.BarButtonItem33.ActAsDropDown = True
        Me.BarButtonItem33.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItem33.Caption = "Auswertungen"
        Me.BarButtonItem33.DropDownControl = Me.PopupMenu4
        Me.BarButtonItem33.Id = 98
        Me.BarButtonItem33.ImageOptions.Image = CType(resources.GetObject("BarButtonItem33.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem33.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem33.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem33.Name = "BarButtonItem33"
        Me.BarButtonItem33.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'PopupMenu4
        '
        Me.PopupMenu4.Name = "PopupMenu4"
        Me.PopupMenu4.Ribbon = Me.RibbonControl1
        '
        'BarButtonItem34
        '
        Me.BarButtonItem34.ActAsDropDown = True
        Me.BarButtonItem34.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItem34.Caption = "BarButtonItem34"
        Me.BarButtonItem34.Id = 99
        Me.BarButtonItem34.Name = "BarButtonItem34"
        '
        'BarButtonItem35
        '
        Me.BarButtonItem35.Caption = "BarButtonItem35"
        Me.BarButtonItem35.Id = 100
        Me.BarButtonItem35.Name = "BarButtonItem35"
        '
        'BarButtonItem36
        '
        Me.BarButtonItem36.ActAsDropDown = True
        Me.BarButtonItem36.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItem36.Caption = "BarButtonItem36"
        Me.BarButtonItem36.DropDownControl = Me.GalleryDropDown1
        Me.BarButtonItem36.Id = 101
        Me.BarButtonItem36.Name = "BarButtonItem36"
        '
        'GalleryDropDown1
        '
        Me.GalleryDropDown1.Name = "GalleryDropDown1"
        Me.GalleryDropDown1.Ribbon = Me.RibbonControl1
        '
        'SYRINEXAuswertungen
        '
        Me.SYRINEXAuswertungen.Caption = "Auswertungen"
        Me.SYRINEXAuswertungen.Id = 102
        Me.SYRINEXAuswertungen.ImageOptions.Image = CType(resources.GetObject("SYRINEXAuswertungen.ImageOptions.Image"), System.Drawing.Image)
        Me.SYRINEXAuswertungen.ImageOptions.LargeImage = CType(resources.GetObject("SYRINEXAuswertungen.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.SYRINEXAuswertungen.Name = "SYRINEXAuswertungen"
        Me.SYRINEXAuswertungen.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.SYRINEXAuswertungen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem37
        '
        Me.BarButtonItem37.Caption = "BarButtonItem37"
        Me.BarButtonItem37.Id = 103
        Me.BarButtonItem37.Name = "BarButtonItem37"
        '
        'BarButtonItem38
        '
        Me.BarButtonItem38.Caption = "BarButtonItem38"
        Me.BarButtonItem38.Id = 104
        Me.BarButtonItem38.Name = "BarButtonItem38"
        '
        'BarButtonItem39
        '
        Me.BarButtonItem39.ActAsDropDown = True
        Me.BarButtonItem39.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItem39.Caption = "Action"
        Me.BarButtonItem39.DropDownControl = Me.PopupMenu5
        Me.BarButtonItem39.Id = 115
        Me.BarButtonItem39.ImageOptions.Image = CType(resources.GetObject("BarButtonItem39.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem39.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem39.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem39.Name = "BarButtonItem39"
        Me.BarButtonItem39.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'PopupMenu5
        '
        Me.PopupMenu5.Name = "PopupMenu5"
        Me.PopupMenu5.Ribbon = Me.RibbonControl1
        '
        'BarSubItem9
        '
        Me.BarSubItem9.Caption = "Action"
        Me.BarSubItem9.Id = 116
        Me.BarSubItem9.ImageOptions.Image = CType(resources.GetObject("BarSubItem9.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem9.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem9.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem9.Name = "BarSubItem9"
        '
        'BtnViews
        '
        Me.BtnViews.Caption = "Ansichten"
        Me.BtnViews.Id = 119
        Me.BtnViews.ImageOptions.Image = CType(resources.GetObject("BtnViews.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViews.ImageOptions.LargeImage = CType(resources.GetObject("BtnViews.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BtnViews.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BtnViewDayView, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnViewArbeitswoche), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnViewWochenView)})
        Me.BtnViews.Name = "BtnViews"
        '
        'BtnViewDayView
        '
        Me.BtnViewDayView.Caption = "Tagesansicht"
        Me.BtnViewDayView.Id = 120
        Me.BtnViewDayView.ImageOptions.Image = CType(resources.GetObject("BtnViewDayView.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViewDayView.Name = "BtnViewDayView"
        '
        'BtnViewArbeitswoche
        '
        Me.BtnViewArbeitswoche.Caption = "Arbeitswochenansicht"
        Me.BtnViewArbeitswoche.Id = 121
        Me.BtnViewArbeitswoche.ImageOptions.Image = CType(resources.GetObject("BtnViewArbeitswoche.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViewArbeitswoche.Name = "BtnViewArbeitswoche"
        '
        'BtnViewWochenView
        '
        Me.BtnViewWochenView.Caption = "Wochenansicht"
        Me.BtnViewWochenView.Id = 122
        Me.BtnViewWochenView.ImageOptions.Image = CType(resources.GetObject("BtnViewWochenView.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViewWochenView.Name = "BtnViewWochenView"
        '
        'BtnViewTabellenansicht
        '
        Me.BtnViewTabellenansicht.Caption = "Tabellenansicht"
        Me.BtnViewTabellenansicht.Id = 123
        Me.BtnViewTabellenansicht.ImageOptions.Image = CType(resources.GetObject("BtnViewTabellenansicht.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViewTabellenansicht.Name = "BtnViewTabellenansicht"
        '
        'BtnViewEinzelnachweis
        '
        Me.BtnViewEinzelnachweis.Caption = "Einzelnachweis"
        Me.BtnViewEinzelnachweis.Id = 124
        Me.BtnViewEinzelnachweis.ImageOptions.Image = CType(resources.GetObject("BtnViewEinzelnachweis.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViewEinzelnachweis.Name = "BtnViewEinzelnachweis"
        '
        'BtnViewDiagrammAnsicht
        '
        Me.BtnViewDiagrammAnsicht.Caption = "Diagrammansicht"
        Me.BtnViewDiagrammAnsicht.Id = 125
        Me.BtnViewDiagrammAnsicht.ImageOptions.Image = CType(resources.GetObject("BtnViewDiagrammAnsicht.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViewDiagrammAnsicht.Name = "BtnViewDiagrammAnsicht"
        '
        'BtnViewGanttAnsicht
        '
        Me.BtnViewGanttAnsicht.Caption = "Ganttansicht"
        Me.BtnViewGanttAnsicht.Id = 126
        Me.BtnViewGanttAnsicht.ImageOptions.Image = CType(resources.GetObject("BtnViewGanttAnsicht.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViewGanttAnsicht.Name = "BtnViewGanttAnsicht"
        '
        'RibbonGalleryBarItem1
        '
        Me.RibbonGalleryBarItem1.Caption = "RibbonGalleryBarItem1"
        GalleryItemGroup1.Caption = " "
        GalleryItem1.Caption = "Tagesansicht"
        GalleryItem2.Caption = "Item2"
        GalleryItem3.Caption = "Item3"
        GalleryItemGroup1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {GalleryItem1, GalleryItem2, GalleryItem3})
        Me.RibbonGalleryBarItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        Me.RibbonGalleryBarItem1.Id = 1
        Me.RibbonGalleryBarItem1.Name = "RibbonGalleryBarItem1"
        '
        'BarSubItem11
        '
        Me.BarSubItem11.Caption = "Auswertungen"
        Me.BarSubItem11.Id = 2
        Me.BarSubItem11.ImageOptions.Image = CType(resources.GetObject("BarSubItem11.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem11.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem11.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem11.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BtnViewEinzelnachweis), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnViewTabellenansicht), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnViewDiagrammAnsicht), New DevExpress.XtraBars.LinkPersistInfo(Me.BtnViewTagesnachweis)})
        Me.BarSubItem11.Name = "BarSubItem11"
        '
        'BtnViewTagesnachweis
        '
        Me.BtnViewTagesnachweis.Caption = "Tagesnachweis"
        Me.BtnViewTagesnachweis.Id = 3
        Me.BtnViewTagesnachweis.ImageOptions.Image = CType(resources.GetObject("BtnViewTagesnachweis.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnViewTagesnachweis.Name = "BtnViewTagesnachweis"
        '
        'BarButtonItem48
        '
        Me.BarButtonItem48.Caption = "BarButtonItem48"
        Me.BarButtonItem48.Id = 4
        Me.BarButtonItem48.Name = "BarButtonItem48"
        '
        'BarButtonItem49
        '
        Me.BarButtonItem49.Caption = "BarButtonItem49"
        Me.BarButtonItem49.Id = 5
        Me.BarButtonItem49.Name = "BarButtonItem49"
        '
        'BarButtonItem50
        '
        Me.BarButtonItem50.Caption = "Zeitprofile verwalten"
        Me.BarButtonItem50.Id = 6
        Me.BarButtonItem50.ImageOptions.Image = CType(resources.GetObject("BarButtonItem50.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem50.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem50.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem50.Name = "BarButtonItem50"
        '
        'BarButtonItem51
        '
        Me.BarButtonItem51.Caption = "Übersicht Arbeitszeiten"
        Me.BarButtonItem51.Id = 7
        Me.BarButtonItem51.ImageOptions.Image = CType(resources.GetObject("BarButtonItem51.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem51.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem51.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem51.Name = "BarButtonItem51"
        '
        'BarButtonItem52
        '
        Me.BarButtonItem52.Caption = "BarButtonItem52"
        Me.BarButtonItem52.Id = 8
        Me.BarButtonItem52.Name = "BarButtonItem52"
        '
        'BarButtonItem53
        '
        Me.BarButtonItem53.Caption = "Stichtag eintragen"
        Me.BarButtonItem53.Id = 9
        Me.BarButtonItem53.ImageOptions.Image = CType(resources.GetObject("BarButtonItem53.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem53.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem53.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem53.Name = "BarButtonItem53"
        '
        'BtnOpenHandbuch
        '
        Me.BtnOpenHandbuch.Caption = "Handbuch öffnen"
        Me.BtnOpenHandbuch.Id = 122
        Me.BtnOpenHandbuch.ImageOptions.Image = CType(resources.GetObject("BtnOpenHandbuch.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnOpenHandbuch.ImageOptions.LargeImage = CType(resources.GetObject("BtnOpenHandbuch.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BtnOpenHandbuch.Name = "BtnOpenHandbuch"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup3, Me.RibbonPageGroup2, Me.RibbonPageGroup4})
        Me.RibbonPage1.Image = CType(resources.GetObject("RibbonPage1.Image"), System.Drawing.Image)
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Ansicht"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.AllowTextClipping = False
        Me.RibbonPageGroup1.Glyph = CType(resources.GetObject("RibbonPageGroup1.Glyph"), System.Drawing.Image)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarSubItem9)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ShowCaptionButton = False
        Me.RibbonPageGroup1.Text = "Actions"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.AllowTextClipping = False
        Me.RibbonPageGroup3.ItemLinks.Add(Me.PrintItem1)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.PrintPageSetupItem1)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.PrintPreviewItem1)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.SaveScheduleItem1)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.ShowCaptionButton = False
        Me.RibbonPageGroup3.Text = "Drucken / exportieren"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.AllowTextClipping = False
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItem20)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItem19)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.ShowCaptionButton = False
        Me.RibbonPageGroup2.Text = "Macros"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.AllowTextClipping = False
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BtnViews, True)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarSubItem11)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem51)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.SwitchShowWorkTimeOnlyItem2)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem53)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.SwitchTimeScalesItem2)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ChangeSnapToCellsUIItem2)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.ShowCaptionButton = False
        Me.RibbonPageGroup4.Text = "Ansicht & Auswertung"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup5, Me.RibbonPageGroup6})
        Me.RibbonPage2.Image = CType(resources.GetObject("RibbonPage2.Image"), System.Drawing.Image)
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "Einstellungen"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.AllowTextClipping = False
        Me.RibbonPageGroup5.ItemLinks.Add(Me.btnConfigDB)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.btnConfigMitarbeiter, True)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.btnConfigBenutzergruppen)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItem12)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItem50)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.ShowCaptionButton = False
        Me.RibbonPageGroup5.Text = "Einstellungen"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.AllowTextClipping = False
        Me.RibbonPageGroup6.Glyph = CType(resources.GetObject("RibbonPageGroup6.Glyph"), System.Drawing.Image)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem25)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BtnOpenHandbuch)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BtnUpdate)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem24)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem30, True)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.ShowCaptionButton = False
        Me.RibbonPageGroup6.Text = "Hilfe/Info"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarButtonItem9)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 747)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1449, 23)
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Herein")
        Me.ImageCollection1.Images.SetKeyName(1, "Heraus")
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "letzte Aktivität am:"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(134, 17)
        Me.SimpleLabelItem2.Text = "letzte Aktivität am:"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(91, 13)
        '
        'SchedulerBarController1
        '
        Me.SchedulerBarController1.BarItems.Add(Me.EditAppointmentQueryItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.EditOccurrenceUICommandItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.EditSeriesUICommandItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteAppointmentsItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteOccurrenceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteSeriesItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SplitAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeAppointmentStatusItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeAppointmentLabelItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ToggleRecurrenceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeAppointmentReminderItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.OpenScheduleItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SaveScheduleItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.PrintPreviewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.PrintItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.PrintPageSetupItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NewAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NewRecurringAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NavigateViewBackwardItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NavigateViewForwardItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GotoTodayItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ViewZoomInItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ViewZoomOutItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToDayViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToWorkWeekViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToWeekViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToMonthViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToTimelineViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToGanttViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GroupByNoneItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GroupByDateItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GroupByResourceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchTimeScalesItem2)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeScaleWidthItem2)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchTimeScalesCaptionItem2)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchCompressWeekendItem2)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchShowWorkTimeOnlyItem2)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchCellsAutoHeightItem2)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeSnapToCellsUIItem2)
        Me.SchedulerBarController1.Control = Me.SchedulerControl1
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.GroupBordersVisible = False
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.ShowInCustomizationForm = False
        Me.Root.Size = New System.Drawing.Size(1211, 623)
        Me.Root.TextVisible = False
        '
        'LayoutControl3
        '
        Me.LayoutControl3.BackColor = System.Drawing.Color.Transparent
        Me.LayoutControl3.Location = New System.Drawing.Point(24, 65)
        Me.LayoutControl3.MaximumSize = New System.Drawing.Size(1215, 627)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.Root
        Me.LayoutControl3.Size = New System.Drawing.Size(1211, 623)
        Me.LayoutControl3.TabIndex = 23
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'btnViewTagesansicht
        '
        Me.btnViewTagesansicht.ImageOptions.Image = CType(resources.GetObject("btnViewTagesansicht.ImageOptions.Image"), System.Drawing.Image)
        Me.btnViewTagesansicht.Location = New System.Drawing.Point(12, 12)
        Me.btnViewTagesansicht.Name = "btnViewTagesansicht"
        Me.btnViewTagesansicht.Size = New System.Drawing.Size(237, 38)
        Me.btnViewTagesansicht.TabIndex = 12
        Me.btnViewTagesansicht.Text = "Tagesansicht"
        '
        'DashboardViewer2
        '
        Me.DashboardViewer2.AllowPrintDashboardItems = True
        Me.DashboardViewer2.Location = New System.Drawing.Point(292, 480)
        Me.DashboardViewer2.LookAndFeel.SkinName = "Office 2013"
        Me.DashboardViewer2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.DashboardViewer2.Margin = New System.Windows.Forms.Padding(6)
        Me.DashboardViewer2.Name = "DashboardViewer2"
        Me.DashboardViewer2.Size = New System.Drawing.Size(899, 81)
        Me.DashboardViewer2.TabIndex = 8
        '
        'btnViewWochenansicht
        '
        Me.btnViewWochenansicht.ImageOptions.Image = CType(resources.GetObject("btnViewWochenansicht.ImageOptions.Image"), System.Drawing.Image)
        Me.btnViewWochenansicht.Location = New System.Drawing.Point(495, 12)
        Me.btnViewWochenansicht.Name = "btnViewWochenansicht"
        Me.btnViewWochenansicht.Size = New System.Drawing.Size(238, 42)
        Me.btnViewWochenansicht.TabIndex = 13
        Me.btnViewWochenansicht.Text = "Wochenansicht"
        '
        'GridControl1
        '
        Me.GridControl1.Location = New System.Drawing.Point(36, 112)
        Me.GridControl1.LookAndFeel.SkinName = "Office 2013"
        Me.GridControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(542, 183)
        Me.GridControl1.TabIndex = 22
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowPixelScrolling = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsDetail.EnableMasterViewMode = False
        '
        'DateEdit1
        '
        Me.DateEdit1.EditValue = Nothing
        Me.DateEdit1.Location = New System.Drawing.Point(59, 395)
        Me.DateEdit1.Name = "DateEdit1"
        Me.DateEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.DateEdit1.Size = New System.Drawing.Size(86, 20)
        Me.DateEdit1.StyleController = Me.LCMain
        Me.DateEdit1.TabIndex = 25
        '
        'LCMain
        '
        Me.LCMain.Controls.Add(Me.Ressourcenverwaltung1)
        Me.LCMain.Controls.Add(Me.GridControl3)
        Me.LCMain.Controls.Add(Me.DashboardViewer1)
        Me.LCMain.Controls.Add(Me.NavBarControl1)
        Me.LCMain.Controls.Add(Me.SchedulerControl2)
        Me.LCMain.Controls.Add(Me.GridControl2)
        Me.LCMain.Controls.Add(Me.GridControl1)
        Me.LCMain.Controls.Add(Me.DateEdit2)
        Me.LCMain.Controls.Add(Me.DateEdit1)
        Me.LCMain.Controls.Add(Me.DatumDashboardVon)
        Me.LCMain.Controls.Add(Me.DateNavigator1)
        Me.LCMain.Controls.Add(Me.filterControlForAppointments)
        Me.LCMain.Controls.Add(Me.DashboardViewer2)
        Me.LCMain.Controls.Add(Me.SchedulerControl1)
        Me.LCMain.Controls.Add(Me.DatumDashboardBis)
        Me.LCMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LCMain.Location = New System.Drawing.Point(0, 150)
        Me.LCMain.Name = "LCMain"
        Me.LCMain.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(-1771, 320, 450, 400)
        Me.LCMain.Root = Me.LayoutControlGroup13
        Me.LCMain.Size = New System.Drawing.Size(1449, 597)
        Me.LCMain.TabIndex = 3
        Me.LCMain.Text = "LayoutControl4"
        '
        'Ressourcenverwaltung1
        '
        Me.Ressourcenverwaltung1.Location = New System.Drawing.Point(24, 66)
        Me.Ressourcenverwaltung1.Margin = New System.Windows.Forms.Padding(6)
        Me.Ressourcenverwaltung1.Name = "Ressourcenverwaltung1"
        Me.Ressourcenverwaltung1.Size = New System.Drawing.Size(1401, 507)
        Me.Ressourcenverwaltung1.TabIndex = 38
        '
        'GridControl3
        '
        Me.GridControl3.Location = New System.Drawing.Point(36, 361)
        Me.GridControl3.LookAndFeel.SkinMaskColor = System.Drawing.Color.LightSalmon
        Me.GridControl3.LookAndFeel.SkinMaskColor2 = System.Drawing.Color.DarkSalmon
        Me.GridControl3.LookAndFeel.SkinName = "Office 2013"
        Me.GridControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GridControl3.MainView = Me.GridView3
        Me.GridControl3.Name = "GridControl3"
        Me.GridControl3.Size = New System.Drawing.Size(542, 200)
        Me.GridControl3.TabIndex = 25
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GridControl3
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.AllowPixelScrolling = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView3.OptionsBehavior.Editable = False
        Me.GridView3.OptionsDetail.EnableMasterViewMode = False
        '
        'DashboardViewer1
        '
        Me.DashboardViewer1.Location = New System.Drawing.Point(24, 66)
        Me.DashboardViewer1.Margin = New System.Windows.Forms.Padding(6)
        Me.DashboardViewer1.Name = "DashboardViewer1"
        Me.DashboardViewer1.Size = New System.Drawing.Size(1401, 507)
        Me.DashboardViewer1.TabIndex = 34
        Me.DashboardViewer1.Visible = False
        '
        'NavBarControl1
        '
        Me.NavBarControl1.ActiveGroup = Me.NavBarGroup1
        Me.NavBarControl1.AllowDrop = False
        Me.NavBarControl1.DragDropFlags = DevExpress.XtraNavBar.NavBarDragDrop.None
        Me.NavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NavBarGroup1})
        Me.NavBarControl1.Location = New System.Drawing.Point(36, 97)
        Me.NavBarControl1.Name = "NavBarControl1"
        Me.NavBarControl1.OptionsNavPane.ExpandedWidth = 216
        Me.NavBarControl1.ShowGroupHint = False
        Me.NavBarControl1.Size = New System.Drawing.Size(216, 269)
        Me.NavBarControl1.TabIndex = 39
        Me.NavBarControl1.Text = "NavBarControl1"
        '
        'NavBarGroup1
        '
        Me.NavBarGroup1.Caption = "NavBarGroup1"
        Me.NavBarGroup1.Expanded = True
        Me.NavBarGroup1.Name = "NavBarGroup1"
        '
        'SchedulerControl2
        '
        Me.SchedulerControl2.ActiveViewType = DevExpress.XtraScheduler.SchedulerViewType.Month
        Me.SchedulerControl2.DataStorage = Me.SchedulerStorage2
        Me.SchedulerControl2.Location = New System.Drawing.Point(618, 112)
        Me.SchedulerControl2.MenuManager = Me.RibbonControl1
        Me.SchedulerControl2.Name = "SchedulerControl2"
        Me.SchedulerControl2.OptionsBehavior.ShowRemindersForm = False
        Me.SchedulerControl2.OptionsCustomization.AllowAppointmentCopy = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl2.OptionsCustomization.AllowAppointmentCreate = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl2.OptionsCustomization.AllowAppointmentDelete = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl2.OptionsCustomization.AllowAppointmentDrag = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl2.OptionsCustomization.AllowAppointmentDragBetweenResources = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl2.OptionsCustomization.AllowAppointmentEdit = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl2.OptionsCustomization.AllowAppointmentResize = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl2.OptionsCustomization.AllowDisplayAppointmentDependencyForm = DevExpress.XtraScheduler.AllowDisplayAppointmentDependencyForm.Never
        Me.SchedulerControl2.OptionsCustomization.AllowDisplayAppointmentForm = DevExpress.XtraScheduler.AllowDisplayAppointmentForm.Never
        Me.SchedulerControl2.OptionsCustomization.AllowInplaceEditor = DevExpress.XtraScheduler.UsedAppointmentType.None
        Me.SchedulerControl2.OptionsRangeControl.AllowChangeActiveView = False
        Me.SchedulerControl2.Size = New System.Drawing.Size(795, 449)
        Me.SchedulerControl2.Start = New Date(2016, 7, 11, 0, 0, 0, 0)
        Me.SchedulerControl2.TabIndex = 37
        Me.SchedulerControl2.Text = "SchedulerControl2"
        Me.SchedulerControl2.Views.AgendaView.Enabled = False
        Me.SchedulerControl2.Views.DayView.TimeRulers.Add(TimeRuler3)
        Me.SchedulerControl2.Views.FullWeekView.TimeRulers.Add(TimeRuler4)
        Me.SchedulerControl2.Views.GanttView.Enabled = False
        Me.SchedulerControl2.Views.MonthView.CompressWeekend = True
        Me.SchedulerControl2.Views.TimelineView.Enabled = False
        Me.SchedulerControl2.Views.WeekView.Enabled = False
        Me.SchedulerControl2.Views.WorkWeekView.Enabled = False
        Me.SchedulerControl2.Views.WorkWeekView.TimeRulers.Add(TimeRuler5)
        '
        'GridControl2
        '
        Me.GridControl2.Location = New System.Drawing.Point(36, 361)
        Me.GridControl2.LookAndFeel.SkinName = "Office 2013"
        Me.GridControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(542, 200)
        Me.GridControl2.TabIndex = 28
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.AllowPixelScrolling = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsDetail.EnableMasterViewMode = False
        '
        'DateEdit2
        '
        Me.DateEdit2.EditValue = Nothing
        Me.DateEdit2.Location = New System.Drawing.Point(167, 395)
        Me.DateEdit2.Name = "DateEdit2"
        Me.DateEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.DateEdit2.Size = New System.Drawing.Size(85, 20)
        Me.DateEdit2.StyleController = Me.LCMain
        Me.DateEdit2.TabIndex = 26
        '
        'DatumDashboardVon
        '
        Me.DatumDashboardVon.EditValue = Nothing
        Me.DatumDashboardVon.Location = New System.Drawing.Point(361, 90)
        Me.DatumDashboardVon.Name = "DatumDashboardVon"
        Me.DatumDashboardVon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DatumDashboardVon.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DatumDashboardVon.Size = New System.Drawing.Size(379, 20)
        Me.DatumDashboardVon.StyleController = Me.LCMain
        Me.DatumDashboardVon.TabIndex = 31
        '
        'DateNavigator1
        '
        Me.DateNavigator1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateNavigator1.CellPadding = New System.Windows.Forms.Padding(2)
        Me.DateNavigator1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DateNavigator1.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateNavigator1.HighlightHolidays = False
        Me.DateNavigator1.Location = New System.Drawing.Point(1231, 118)
        Me.DateNavigator1.Name = "DateNavigator1"
        Me.DateNavigator1.Padding = New System.Windows.Forms.Padding(0)
        Me.DateNavigator1.SchedulerControl = Me.SchedulerControl1
        Me.DateNavigator1.Size = New System.Drawing.Size(182, 443)
        Me.DateNavigator1.StyleController = Me.LCMain
        Me.DateNavigator1.TabIndex = 27
        Me.DateNavigator1.Visible = False
        '
        'filterControlForAppointments
        '
        Me.filterControlForAppointments.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.filterControlForAppointments.Location = New System.Drawing.Point(1219, 66)
        Me.filterControlForAppointments.Name = "filterControlForAppointments"
        Me.filterControlForAppointments.ShowOperandTypeIcon = True
        Me.filterControlForAppointments.Size = New System.Drawing.Size(130, 50)
        Me.filterControlForAppointments.SourceControl = Me.SchedulerStorage1.Appointments
        Me.filterControlForAppointments.TabIndex = 29
        '
        'DatumDashboardBis
        '
        Me.DatumDashboardBis.EditValue = Nothing
        Me.DatumDashboardBis.Location = New System.Drawing.Point(794, 90)
        Me.DatumDashboardBis.Name = "DatumDashboardBis"
        Me.DatumDashboardBis.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DatumDashboardBis.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DatumDashboardBis.Size = New System.Drawing.Size(385, 20)
        Me.DatumDashboardBis.StyleController = Me.LCMain
        Me.DatumDashboardBis.TabIndex = 32
        '
        'LayoutControlGroup13
        '
        Me.LayoutControlGroup13.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup13.GroupBordersVisible = False
        Me.LayoutControlGroup13.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabControlMain})
        Me.LayoutControlGroup13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup13.Name = "Root"
        Me.LayoutControlGroup13.Size = New System.Drawing.Size(1449, 597)
        Me.LayoutControlGroup13.TextVisible = False
        '
        'TabControlMain
        '
        Me.TabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedTabPage = Me.lcgMainZeiterfassung
        Me.TabControlMain.SelectedTabPageIndex = 1
        Me.TabControlMain.Size = New System.Drawing.Size(1429, 577)
        Me.TabControlMain.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lcgMainAdminUebersicht, Me.lcgMainZeiterfassung, Me.lcgMainTerminAnfragen, Me.lcgMainRessourcenVerwaltung})
        '
        'lcgMainZeiterfassung
        '
        Me.lcgMainZeiterfassung.CaptionImage = My.Resources.showworktimeonly_32x32
        Me.lcgMainZeiterfassung.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lcgMainGroup, Me.LayoutControlGroup7, Me.lcgDatumNavigator, Me.SplitterItem8, Me.SplitterItem6, Me.lcgMitarbeiterliste, Me.SplitterItem7, Me.SimpleSeparator2, Me.lcgZeitinfo})
        Me.lcgMainZeiterfassung.Location = New System.Drawing.Point(0, 0)
        Me.lcgMainZeiterfassung.Name = "lcgMainZeiterfassung"
        Me.lcgMainZeiterfassung.Size = New System.Drawing.Size(1405, 511)
        Me.lcgMainZeiterfassung.Text = "Zeiterfassung"
        '
        'lcgMainGroup
        '
        Me.lcgMainGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciMainScheduler, Me.lcgMainDashboardViewer, Me.lcgDatumGroup})
        Me.lcgMainGroup.Location = New System.Drawing.Point(256, 0)
        Me.lcgMainGroup.Name = "lcgMainGroup"
        Me.lcgMainGroup.Size = New System.Drawing.Size(927, 511)
        Me.lcgMainGroup.TextVisible = False
        '
        'lciMainScheduler
        '
        Me.lciMainScheduler.Control = Me.SchedulerControl1
        Me.lciMainScheduler.Location = New System.Drawing.Point(0, 48)
        Me.lciMainScheduler.Name = "lciMainScheduler"
        Me.lciMainScheduler.Size = New System.Drawing.Size(903, 354)
        Me.lciMainScheduler.TextSize = New System.Drawing.Size(0, 0)
        Me.lciMainScheduler.TextVisible = False
        '
        'lcgMainDashboardViewer
        '
        Me.lcgMainDashboardViewer.Control = Me.DashboardViewer2
        Me.lcgMainDashboardViewer.Location = New System.Drawing.Point(0, 402)
        Me.lcgMainDashboardViewer.Name = "lcgMainDashboardViewer"
        Me.lcgMainDashboardViewer.Size = New System.Drawing.Size(903, 85)
        Me.lcgMainDashboardViewer.TextSize = New System.Drawing.Size(0, 0)
        Me.lcgMainDashboardViewer.TextVisible = False
        Me.lcgMainDashboardViewer.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'lcgDatumGroup
        '
        Me.lcgDatumGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciDatumVon, Me.lciDatumBis})
        Me.lcgDatumGroup.Location = New System.Drawing.Point(0, 0)
        Me.lcgDatumGroup.Name = "lcgDatumGroup"
        Me.lcgDatumGroup.Size = New System.Drawing.Size(903, 48)
        Me.lcgDatumGroup.TextVisible = False
        Me.lcgDatumGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'lciDatumVon
        '
        Me.lciDatumVon.Control = Me.DatumDashboardVon
        Me.lciDatumVon.Location = New System.Drawing.Point(0, 0)
        Me.lciDatumVon.Name = "lciDatumVon"
        Me.lciDatumVon.Size = New System.Drawing.Size(440, 24)
        Me.lciDatumVon.Text = "Datum von"
        Me.lciDatumVon.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lciDatumVon.TextSize = New System.Drawing.Size(52, 13)
        Me.lciDatumVon.TextToControlDistance = 5
        '
        'lciDatumBis
        '
        Me.lciDatumBis.Control = Me.DatumDashboardBis
        Me.lciDatumBis.Location = New System.Drawing.Point(440, 0)
        Me.lciDatumBis.Name = "lciDatumBis"
        Me.lciDatumBis.Size = New System.Drawing.Size(439, 24)
        Me.lciDatumBis.Text = "Datum bis"
        Me.lciDatumBis.TextSize = New System.Drawing.Size(47, 13)
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.ExpandButtonVisible = True
        Me.LayoutControlGroup7.Expanded = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciFilter})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(1195, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(210, 28)
        Me.LayoutControlGroup7.Text = "Filter"
        '
        'lciFilter
        '
        Me.lciFilter.Control = Me.filterControlForAppointments
        Me.lciFilter.Location = New System.Drawing.Point(0, 0)
        Me.lciFilter.Name = "lciFilter"
        Me.lciFilter.Size = New System.Drawing.Size(134, 54)
        Me.lciFilter.TextSize = New System.Drawing.Size(0, 0)
        Me.lciFilter.TextVisible = False
        '
        'lcgDatumNavigator
        '
        Me.lcgDatumNavigator.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.lcgDatumNavigator.Location = New System.Drawing.Point(1195, 40)
        Me.lcgDatumNavigator.Name = "lcgDatumNavigator"
        Me.lcgDatumNavigator.Size = New System.Drawing.Size(210, 471)
        Me.lcgDatumNavigator.Text = "Datumnavigator"
        Me.lcgDatumNavigator.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.DateNavigator1
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(186, 447)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'SplitterItem8
        '
        Me.SplitterItem8.AllowHotTrack = True
        Me.SplitterItem8.Location = New System.Drawing.Point(1195, 28)
        Me.SplitterItem8.Name = "SplitterItem8"
        Me.SplitterItem8.Size = New System.Drawing.Size(210, 12)
        '
        'SplitterItem6
        '
        Me.SplitterItem6.AllowHotTrack = True
        Me.SplitterItem6.Location = New System.Drawing.Point(1183, 0)
        Me.SplitterItem6.Name = "SplitterItem6"
        Me.SplitterItem6.Size = New System.Drawing.Size(12, 511)
        '
        'lcgMitarbeiterliste
        '
        Me.lcgMitarbeiterliste.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.lcgMitarbeiterliste.Location = New System.Drawing.Point(0, 0)
        Me.lcgMitarbeiterliste.Name = "lcgMitarbeiterliste"
        Me.lcgMitarbeiterliste.Size = New System.Drawing.Size(244, 316)
        Me.lcgMitarbeiterliste.Text = "Mitarbeiter"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.NavBarControl1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(220, 273)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'SplitterItem7
        '
        Me.SplitterItem7.AllowHotTrack = True
        Me.SplitterItem7.Location = New System.Drawing.Point(244, 0)
        Me.SplitterItem7.Name = "SplitterItem7"
        Me.SplitterItem7.Size = New System.Drawing.Size(12, 511)
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.Location = New System.Drawing.Point(0, 316)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(244, 1)
        '
        'lcgZeitinfo
        '
        Me.lcgZeitinfo.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciAuswertungVon, Me.lciAuswertungBis, Me.lcgAuswertung})
        Me.lcgZeitinfo.Location = New System.Drawing.Point(0, 317)
        Me.lcgZeitinfo.Name = "lcgZeitinfo"
        Me.lcgZeitinfo.Size = New System.Drawing.Size(244, 194)
        Me.lcgZeitinfo.TextVisible = False
        '
        'lciAuswertungVon
        '
        Me.lciAuswertungVon.Control = Me.DateEdit1
        Me.lciAuswertungVon.Location = New System.Drawing.Point(0, 0)
        Me.lciAuswertungVon.Name = "lciAuswertungVon"
        Me.lciAuswertungVon.Size = New System.Drawing.Size(113, 24)
        Me.lciAuswertungVon.Text = "von"
        Me.lciAuswertungVon.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lciAuswertungVon.TextSize = New System.Drawing.Size(18, 13)
        Me.lciAuswertungVon.TextToControlDistance = 5
        '
        'lciAuswertungBis
        '
        Me.lciAuswertungBis.Control = Me.DateEdit2
        Me.lciAuswertungBis.Location = New System.Drawing.Point(113, 0)
        Me.lciAuswertungBis.Name = "lciAuswertungBis"
        Me.lciAuswertungBis.Size = New System.Drawing.Size(107, 24)
        Me.lciAuswertungBis.Text = "bis"
        Me.lciAuswertungBis.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lciAuswertungBis.TextSize = New System.Drawing.Size(13, 13)
        Me.lciAuswertungBis.TextToControlDistance = 5
        '
        'lcgAuswertung
        '
        Me.lcgAuswertung.Location = New System.Drawing.Point(0, 24)
        Me.lcgAuswertung.Name = "lcgAuswertung"
        Me.lcgAuswertung.Size = New System.Drawing.Size(220, 146)
        Me.lcgAuswertung.Text = "Auswertung"
        '
        'lcgMainAdminUebersicht
        '
        Me.lcgMainAdminUebersicht.CaptionImage = My.Resources.show_32x32
        Me.lcgMainAdminUebersicht.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.lcgMainAdminUebersicht.Location = New System.Drawing.Point(0, 0)
        Me.lcgMainAdminUebersicht.Name = "lcgMainAdminUebersicht"
        Me.lcgMainAdminUebersicht.Size = New System.Drawing.Size(1405, 511)
        Me.lcgMainAdminUebersicht.Text = "Adminübersicht"
        Me.lcgMainAdminUebersicht.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.DashboardViewer1
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(1405, 511)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'lcgMainTerminAnfragen
        '
        Me.lcgMainTerminAnfragen.CaptionImage = My.Resources.insert_32x32
        Me.lcgMainTerminAnfragen.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup4, Me.SplitterItem1, Me.SplitterItem2, Me.lcgAntraegeKalender, Me.lcgAusstehendeAntraege})
        Me.lcgMainTerminAnfragen.Location = New System.Drawing.Point(0, 0)
        Me.lcgMainTerminAnfragen.Name = "lcgMainTerminAnfragen"
        Me.lcgMainTerminAnfragen.Size = New System.Drawing.Size(1405, 511)
        Me.lcgMainTerminAnfragen.Text = "Terminanfragen"
        '
        'TabbedControlGroup4
        '
        Me.TabbedControlGroup4.Location = New System.Drawing.Point(0, 257)
        Me.TabbedControlGroup4.Name = "TabbedControlGroup4"
        Me.TabbedControlGroup4.SelectedTabPage = Me.lcgBestaetigteAntraege
        Me.TabbedControlGroup4.SelectedTabPageIndex = 0
        Me.TabbedControlGroup4.Size = New System.Drawing.Size(570, 254)
        Me.TabbedControlGroup4.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lcgBestaetigteAntraege, Me.lcgAbgelehtneAntraege})
        '
        'lcgBestaetigteAntraege
        '
        Me.lcgBestaetigteAntraege.CaptionImage = CType(resources.GetObject("lcgBestaetigteAntraege.CaptionImage"), System.Drawing.Image)
        Me.lcgBestaetigteAntraege.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciBestaetigteAntraege})
        Me.lcgBestaetigteAntraege.Location = New System.Drawing.Point(0, 0)
        Me.lcgBestaetigteAntraege.Name = "lcgBestaetigteAntraege"
        Me.lcgBestaetigteAntraege.Size = New System.Drawing.Size(546, 204)
        Me.lcgBestaetigteAntraege.Text = "bestätigte Anträge"
        '
        'lciBestaetigteAntraege
        '
        Me.lciBestaetigteAntraege.Control = Me.GridControl2
        Me.lciBestaetigteAntraege.Location = New System.Drawing.Point(0, 0)
        Me.lciBestaetigteAntraege.Name = "lciBestaetigteAntraege"
        Me.lciBestaetigteAntraege.Size = New System.Drawing.Size(546, 204)
        Me.lciBestaetigteAntraege.TextSize = New System.Drawing.Size(0, 0)
        Me.lciBestaetigteAntraege.TextVisible = False
        '
        'lcgAbgelehtneAntraege
        '
        Me.lcgAbgelehtneAntraege.CaptionImage = CType(resources.GetObject("lcgAbgelehtneAntraege.CaptionImage"), System.Drawing.Image)
        Me.lcgAbgelehtneAntraege.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciAbgelehnteAntraege})
        Me.lcgAbgelehtneAntraege.Location = New System.Drawing.Point(0, 0)
        Me.lcgAbgelehtneAntraege.Name = "lcgAbgelehtneAntraege"
        Me.lcgAbgelehtneAntraege.Size = New System.Drawing.Size(546, 204)
        Me.lcgAbgelehtneAntraege.Text = "abgelehnte Anträge"
        '
        'lciAbgelehnteAntraege
        '
        Me.lciAbgelehnteAntraege.Control = Me.GridControl3
        Me.lciAbgelehnteAntraege.Location = New System.Drawing.Point(0, 0)
        Me.lciAbgelehnteAntraege.Name = "lciAbgelehnteAntraege"
        Me.lciAbgelehnteAntraege.Size = New System.Drawing.Size(546, 204)
        Me.lciAbgelehnteAntraege.TextSize = New System.Drawing.Size(0, 0)
        Me.lciAbgelehnteAntraege.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.Location = New System.Drawing.Point(0, 245)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(570, 12)
        '
        'SplitterItem2
        '
        Me.SplitterItem2.AllowHotTrack = True
        Me.SplitterItem2.Location = New System.Drawing.Point(570, 0)
        Me.SplitterItem2.Name = "SplitterItem2"
        Me.SplitterItem2.Size = New System.Drawing.Size(12, 511)
        '
        'lcgAntraegeKalender
        '
        Me.lcgAntraegeKalender.CaptionImage = CType(resources.GetObject("lcgAntraegeKalender.CaptionImage"), System.Drawing.Image)
        Me.lcgAntraegeKalender.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciKalenderUebersicht})
        Me.lcgAntraegeKalender.Location = New System.Drawing.Point(582, 0)
        Me.lcgAntraegeKalender.Name = "lcgAntraegeKalender"
        Me.lcgAntraegeKalender.Size = New System.Drawing.Size(823, 511)
        Me.lcgAntraegeKalender.Text = "Übersicht"
        '
        'lciKalenderUebersicht
        '
        Me.lciKalenderUebersicht.Control = Me.SchedulerControl2
        Me.lciKalenderUebersicht.Location = New System.Drawing.Point(0, 0)
        Me.lciKalenderUebersicht.Name = "lciKalenderUebersicht"
        Me.lciKalenderUebersicht.Size = New System.Drawing.Size(799, 453)
        Me.lciKalenderUebersicht.TextLocation = CType(3, DevExpress.Utils.Locations)
        Me.lciKalenderUebersicht.TextSize = New System.Drawing.Size(0, 0)
        Me.lciKalenderUebersicht.TextVisible = False
        '
        'lcgAusstehendeAntraege
        '
        Me.lcgAusstehendeAntraege.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcgAusstehendeAntraege.AppearanceGroup.Options.UseFont = True
        Me.lcgAusstehendeAntraege.CaptionImage = CType(resources.GetObject("lcgAusstehendeAntraege.CaptionImage"), System.Drawing.Image)
        Me.lcgAusstehendeAntraege.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lciAusstehendeAntraege})
        Me.lcgAusstehendeAntraege.Location = New System.Drawing.Point(0, 0)
        Me.lcgAusstehendeAntraege.Name = "lcgAusstehendeAntraege"
        Me.lcgAusstehendeAntraege.Size = New System.Drawing.Size(570, 245)
        Me.lcgAusstehendeAntraege.Text = "ausstehende Anträge"
        '
        'lciAusstehendeAntraege
        '
        Me.lciAusstehendeAntraege.Control = Me.GridControl1
        Me.lciAusstehendeAntraege.Location = New System.Drawing.Point(0, 0)
        Me.lciAusstehendeAntraege.Name = "lciAusstehendeAntraege"
        Me.lciAusstehendeAntraege.Size = New System.Drawing.Size(546, 187)
        Me.lciAusstehendeAntraege.TextSize = New System.Drawing.Size(0, 0)
        Me.lciAusstehendeAntraege.TextVisible = False
        '
        'lcgMainRessourcenVerwaltung
        '
        Me.lcgMainRessourcenVerwaltung.CaptionImage = CType(resources.GetObject("lcgMainRessourcenVerwaltung.CaptionImage"), System.Drawing.Image)
        Me.lcgMainRessourcenVerwaltung.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.lcgMainRessourcenVerwaltung.Location = New System.Drawing.Point(0, 0)
        Me.lcgMainRessourcenVerwaltung.Name = "lcgMainRessourcenVerwaltung"
        Me.lcgMainRessourcenVerwaltung.Size = New System.Drawing.Size(1405, 511)
        Me.lcgMainRessourcenVerwaltung.Text = "Ressourcenverwaltung"
        Me.lcgMainRessourcenVerwaltung.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.Ressourcenverwaltung1
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(1405, 511)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'TimeScaleBar1
        '
        Me.TimeScaleBar1.BarName = ""
        Me.TimeScaleBar1.Control = Nothing
        Me.TimeScaleBar1.DockCol = 0
        Me.TimeScaleBar1.DockRow = 1
        Me.TimeScaleBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.TimeScaleBar1.Text = ""
        '
        'SwitchTimeScalesItem1
        '
        Me.SwitchTimeScalesItem1.Id = -1
        Me.SwitchTimeScalesItem1.Name = "SwitchTimeScalesItem1"
        '
        'ChangeScaleWidthItem1
        '
        Me.ChangeScaleWidthItem1.Edit = Nothing
        Me.ChangeScaleWidthItem1.Id = -1
        Me.ChangeScaleWidthItem1.Name = "ChangeScaleWidthItem1"
        Me.ChangeScaleWidthItem1.UseCommandCaption = True
        '
        'SwitchTimeScalesCaptionItem1
        '
        Me.SwitchTimeScalesCaptionItem1.Id = -1
        Me.SwitchTimeScalesCaptionItem1.Name = "SwitchTimeScalesCaptionItem1"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSpinEdit1.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'LayoutBar1
        '
        Me.LayoutBar1.BarName = ""
        Me.LayoutBar1.Control = Nothing
        Me.LayoutBar1.DockCol = 1
        Me.LayoutBar1.DockRow = 1
        Me.LayoutBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.LayoutBar1.Text = ""
        '
        'SwitchCompressWeekendItem1
        '
        Me.SwitchCompressWeekendItem1.Id = -1
        Me.SwitchCompressWeekendItem1.Name = "SwitchCompressWeekendItem1"
        '
        'SwitchShowWorkTimeOnlyItem1
        '
        Me.SwitchShowWorkTimeOnlyItem1.Id = -1
        Me.SwitchShowWorkTimeOnlyItem1.Name = "SwitchShowWorkTimeOnlyItem1"
        '
        'SwitchCellsAutoHeightItem1
        '
        Me.SwitchCellsAutoHeightItem1.Id = -1
        Me.SwitchCellsAutoHeightItem1.Name = "SwitchCellsAutoHeightItem1"
        '
        'ChangeSnapToCellsUIItem1
        '
        Me.ChangeSnapToCellsUIItem1.Id = -1
        Me.ChangeSnapToCellsUIItem1.Name = "ChangeSnapToCellsUIItem1"
        '
        'BarSubItem4
        '
        Me.BarSubItem4.Id = -1
        Me.BarSubItem4.Name = "BarSubItem4"
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'PopupMenu2
        '
        Me.PopupMenu2.Name = "PopupMenu2"
        Me.PopupMenu2.Ribbon = Me.RibbonControl1
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "SYRINEX-Zeiterfassung"
        Me.NotifyIcon1.BalloonTipTitle = "SYRINEX-Zeiterfassung"
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "SYRINEX-Zeiterfassung"
        '
        'PopupMenu3
        '
        Me.PopupMenu3.Name = "PopupMenu3"
        Me.PopupMenu3.Ribbon = Me.RibbonControl1
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Office 2013"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 30000
        '
        'Zeiterfassung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1449, 770)
        Me.Controls.Add(Me.LCMain)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Zeiterfassung"
        Me.Ribbon = Me.RibbonControl1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = "SYRINEX-Zeiterfassung"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerStorage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DashboardViewer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LCMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LCMain.ResumeLayout(False)
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DashboardViewer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerStorage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumDashboardVon.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumDashboardVon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateNavigator1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumDashboardBis.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumDashboardBis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgMainZeiterfassung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgMainGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciMainScheduler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgMainDashboardViewer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgDatumGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciDatumVon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciDatumBis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgDatumNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgMitarbeiterliste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgZeitinfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciAuswertungVon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciAuswertungBis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgAuswertung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgMainAdminUebersicht, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgMainTerminAnfragen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgBestaetigteAntraege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciBestaetigteAntraege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgAbgelehtneAntraege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciAbgelehnteAntraege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgAntraegeKalender, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciKalenderUebersicht, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgAusstehendeAntraege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciAusstehendeAntraege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgMainRessourcenVerwaltung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
