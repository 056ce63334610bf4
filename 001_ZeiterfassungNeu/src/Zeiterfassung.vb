Imports DevExpress.DashboardWin
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraScheduler
Imports Microsoft.Win32
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes the field reachable from any code in the same assembly, and WithEvents means
    ''' any method declared with a Handles clause on this field is detached from the old object and
    ''' attached to the new one whenever the field is reassigned, so assigning Nothing silently
    ''' stops those handlers.
    ''' </summary>
    Friend WithEvents filterControlForAppointments As DevExpress.XtraEditors.FilterControl
    ''' <summary>
    ''' A BarButtonItem reports clicks through its ItemClick event, which a handler bound through
    ''' this WithEvents field receives together with the clicked item.
    ''' </summary>
    Friend WithEvents BtnUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem27 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem28 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem29 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem30 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem31 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem32 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem33 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A PopupMenu is not visible on its own; it only appears when code shows it or when it is
    ''' linked to a control or bar item as that item's drop-down.
    ''' </summary>
    Friend WithEvents PopupMenu4 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents SYRINEXAuswertungen As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem34 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem35 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem36 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A GalleryDropDown is a popup that shows gallery items, and like the popup menus it opens
    ''' only through a call or a link from another bar item.
    ''' </summary>
    Friend WithEvents GalleryDropDown1 As DevExpress.XtraBars.Ribbon.GalleryDropDown
    Friend WithEvents BarButtonItem37 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem38 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The two DateEdit fields are independent editors, so nothing in these declarations keeps the
    ''' start date before the end date; a reversed range reaches any code that reads both values.
    ''' </summary>
    Friend WithEvents DatumDashboardBis As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DatumDashboardVon As DevExpress.XtraEditors.DateEdit
    ''' <summary>
    ''' Repository items hold editor settings that grid or scheduler cells borrow rather than copy,
    ''' so one item can serve many cells and a change to its properties shows up everywhere it is
    ''' used.
    ''' </summary>
    Friend WithEvents RepositoryItemDuration1 As DevExpress.XtraScheduler.UI.RepositoryItemDuration
    Friend WithEvents RepositoryItemSpinEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' RibbonForm works together with a RibbonControl to draw the ribbon in the window caption, and
    ''' the RibbonStatusBar below is tied to that ribbon through its Ribbon property.
    ''' </summary>
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup6 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem39 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenu5 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarSubItem9 As DevExpress.XtraBars.BarSubItem
    ''' <summary>
    ''' A BarSubItem only groups the items linked into it and opens them as a submenu; its own
    ''' clicks do not act as a button press.
    ''' </summary>
    Friend WithEvents BtnViews As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BtnViewDayView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnViewArbeitswoche As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnViewWochenView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnViewTabellenansicht As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnViewEinzelnachweis As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnViewDiagrammAnsicht As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnViewGanttAnsicht As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    ''' <summary>
    ''' A DashboardViewer shows a dashboard that is loaded into it, and the DateEdit pair above is a
    ''' separate control with no link to it in these declarations.
    ''' </summary>
    Friend WithEvents DashboardViewer1 As DevExpress.DashboardWin.DashboardViewer
    ''' <summary>
    ''' A BarAndDockingController centralizes look-and-feel settings for bar and dock managers that
    ''' are pointed at it, so changing it restyles every one of them at once.
    ''' </summary>
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents RibbonGalleryBarItem1 As DevExpress.XtraBars.RibbonGalleryBarItem
    Friend WithEvents BarSubItem11 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BtnViewTagesnachweis As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem48 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem49 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem50 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A SchedulerControl only displays and edits appointments; the appointments themselves live in
    ''' the storage object it is bound to, so clearing or replacing the storage changes what the
    ''' control shows.
    ''' </summary>
    Friend WithEvents SchedulerControl2 As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents SchedulerStorage2 As DevExpress.XtraScheduler.SchedulerStorage
    Friend WithEvents BarButtonItem51 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem52 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem53 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The LayoutControl owns the placement of its hosted controls: each LayoutControlItem wraps
    ''' exactly one control, and each LayoutControlGroup arranges items and nested groups, so moving
    ''' a control means moving its item rather than setting the control's location.
    ''' </summary>
    Friend WithEvents LCMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup13 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' A TabbedControlGroup shows one child group at a time as a tab page, so controls inside the
    ''' hidden pages stay created but are not visible until their page is selected.
    ''' </summary>
    Friend WithEvents TabControlMain As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents lcgMainRessourcenVerwaltung As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcgMainAdminUebersicht As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgMainZeiterfassung As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcgMainGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciDatumVon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciDatumBis As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciMainScheduler As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgMainDashboardViewer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciFilter As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Splitter items let the user resize the neighbouring layout items at run time, so the sizes
    ''' of those items are not fixed by the layout alone.
    ''' </summary>
    Friend WithEvents SplitterItem6 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents lcgDatumNavigator As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem8 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents lcgMainTerminAnfragen As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup4 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents lcgBestaetigteAntraege As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciBestaetigteAntraege As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgAbgelehtneAntraege As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciAbgelehnteAntraege As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents SplitterItem2 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents lcgAntraegeKalender As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciKalenderUebersicht As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgAusstehendeAntraege As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciAusstehendeAntraege As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem7 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents lcgMitarbeiterliste As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents lciAuswertungVon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciAuswertungBis As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgAuswertung As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Ressourcenverwaltung1 As Ressourcenverwaltung
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgDatumGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BtnOpenHandbuch As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop, so its handler
    ''' may touch controls directly, but ticks only come while Enabled is True and are delayed while
    ''' that thread is busy.
    ''' </summary>
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    ''' <summary>
    ''' NavBarControl shows its items in collapsible groups such as NavBarGroup1, and clicks arrive
    ''' through the NavBar events rather than through the ribbon items above.
    ''' </summary>
    Friend WithEvents NavBarControl1 As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroup1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcgZeitinfo As DevExpress.XtraLayout.LayoutControlGroup

    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, so calling a String method on this
    ''' field before it is assigned throws NullReferenceException.
    ''' </summary>
    Private constring As String
    ''' <summary>
    ''' Being Private, this field can be set by code in any part of the partial class Zeiterfassung
    ''' but not from outside it, which keeps changes inside the form's own methods.
    ''' </summary>
    Private dbart As String
    ''' <summary>
    ''' _startdate and _enddate hold Date.MinValue (1 January 0001) until they are assigned. Code
    ''' that reads them earlier gets that date rather than an error.
    ''' </summary>
    Private _startdate As Date
    Private _enddate As Date
    ''' <summary>
    ''' This field, aktiverBenutzer, angemeldeterBenutzer and id all start at 0 until assigned, so 0
    ''' cannot be told apart from "not yet set" by the value alone.
    ''' </summary>
    Private _eigeneGruppe As Integer
    ''' <summary>
    ''' This field, selectedDateChanged, naviselcted, terminalconnection and boolStichtag all start
    ''' as False.
    ''' </summary>
    Private _viewsUnlocked As Boolean
    ''' <summary>
    ''' Dim at class level declares a Private field, so selectedDateChanged and naviselcted have the
    ''' same access as the underscore fields above.
    ''' </summary>
    Dim selectedDateChanged As Boolean
    Dim naviselcted As Boolean
    ''' <summary>
    ''' Holds Nothing until a view is stored. Reading a member through it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Public selectedView As DevExpress.XtraScheduler.View
    ''' <summary>
    ''' These are plain Public fields, so any code holding a reference to the form can change them,
    ''' and no setter logic runs when they change.
    ''' </summary>
    Public aktiverBenutzer As Integer
    ''' <summary>
    ''' Shared, so only one value exists for the whole application rather than one per form. Every
    ''' Zeiterfassung instance reads and writes the same field, and it can be read without a form
    ''' instance. A second instance of this form overwrites the value set by the first.
    ''' </summary>
    Public Shared angemeldeterBenutzer As Integer
    ''' <summary>
    ''' Unlike angemeldeterBenutzer, this field is per instance, so two open Zeiterfassung forms
    ''' each keep their own id.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' As an instance field, terminalconnection is tracked separately for each form object, and
    ''' setting it on one form leaves any other open form unchanged.
    ''' </summary>
    Public terminalconnection As Boolean
    Public boolStichtag As Boolean
End Class
