Namespace Schedule.Forms
Partial Public Class xSCC130011
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' The constructor only calls InitializeComponent, which builds a ribbon scheduling form. That
    ''' method creates the scheduler bound to storage and binds the DevExpress command items to the
    ''' scheduler through SchedulerBarController1. It registers each item with RibbonControl and
    ''' links it into a page group. It also places a resource check list inside the Filter popup and
    ''' a date navigator in an auto-hide panel on the right. Every BeginInit and SuspendLayout it
    ''' opens is closed again at its end.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim TimeRuler1 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler
Dim TimeRuler2 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler
Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSCC130011))
Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
Me.Filter = New DevExpress.XtraBars.BarEditItem
Me.BE_User = New DevExpress.XtraBars.BarEditItem
Me.ComboUsers = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
Me.ViewFilter = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
Me.ViewPopupContainerControl = New DevExpress.XtraEditors.PopupContainerControl
Me.Collector = New DevExpress.XtraScheduler.UI.ResourcesCheckedListBoxControl
Me.scheduler = New DevExpress.XtraScheduler.SchedulerControl
Me.storage = New DevExpress.XtraScheduler.SchedulerStorage(Me.components)
Me.MonthBarEditItem = New DevExpress.XtraBars.BarEditItem
Me.CalendarList = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem
Me.CalendarFilter = New DevExpress.XtraBars.BarEditItem
Me.RepositoryItemPopupContainerEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
Me.MonthCalendar = New DevExpress.XtraScheduler.DateNavigator
Me.ViewBarEditItem = New DevExpress.XtraBars.BarEditItem
Me.ViewComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
Me.RepositoryItemDuration1 = New DevExpress.XtraScheduler.UI.RepositoryItemDuration
Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
Me.SchedulerBarController1 = New DevExpress.XtraScheduler.UI.SchedulerBarController(Me.components)
Me.NewAppointmentItem1 = New DevExpress.XtraScheduler.UI.NewAppointmentItem
Me.NewRecurringAppointmentItem1 = New DevExpress.XtraScheduler.UI.NewRecurringAppointmentItem
Me.NavigateViewBackwardItem1 = New DevExpress.XtraScheduler.UI.NavigateViewBackwardItem
Me.NavigateViewForwardItem1 = New DevExpress.XtraScheduler.UI.NavigateViewForwardItem
Me.GotoTodayItem1 = New DevExpress.XtraScheduler.UI.GotoTodayItem
Me.ViewZoomInItem1 = New DevExpress.XtraScheduler.UI.ViewZoomInItem
Me.ViewZoomOutItem1 = New DevExpress.XtraScheduler.UI.ViewZoomOutItem
Me.SwitchToDayViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToDayViewItem
Me.SwitchToWorkWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem
Me.SwitchToWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToWeekViewItem
Me.SwitchToMonthViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToMonthViewItem
Me.SwitchToTimelineViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToTimelineViewItem
Me.GroupByNoneItem1 = New DevExpress.XtraScheduler.UI.GroupByNoneItem
Me.GroupByDateItem1 = New DevExpress.XtraScheduler.UI.GroupByDateItem
Me.GroupByResourceItem1 = New DevExpress.XtraScheduler.UI.GroupByResourceItem
Me.SwitchTimeScalesItem1 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesItem
Me.ChangeScaleWidthItem1 = New DevExpress.XtraScheduler.UI.ChangeScaleWidthItem
Me.RepositoryItemSpinEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
Me.SwitchTimeScalesCaptionItem1 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesCaptionItem
Me.SwitchCompressWeekendItem1 = New DevExpress.XtraScheduler.UI.SwitchCompressWeekendItem
Me.SwitchShowWorkTimeOnlyItem1 = New DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem
Me.SwitchCellsAutoHeightItem1 = New DevExpress.XtraScheduler.UI.SwitchCellsAutoHeightItem
Me.ChangeSnapToCellsUIItem1 = New DevExpress.XtraScheduler.UI.ChangeSnapToCellsUIItem
Me.EditAppointmentQueryItem1 = New DevExpress.XtraScheduler.UI.EditAppointmentQueryItem
Me.EditOccurrenceUICommandItem1 = New DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem
Me.EditSeriesUICommandItem1 = New DevExpress.XtraScheduler.UI.EditSeriesUICommandItem
Me.DeleteAppointmentsItem1 = New DevExpress.XtraScheduler.UI.DeleteAppointmentsItem
Me.DeleteOccurrenceItem1 = New DevExpress.XtraScheduler.UI.DeleteOccurrenceItem
Me.DeleteSeriesItem1 = New DevExpress.XtraScheduler.UI.DeleteSeriesItem
Me.SplitAppointmentItem1 = New DevExpress.XtraScheduler.UI.SplitAppointmentItem
Me.ChangeAppointmentStatusItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentStatusItem
Me.ChangeAppointmentLabelItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem
Me.ToggleRecurrenceItem1 = New DevExpress.XtraScheduler.UI.ToggleRecurrenceItem
Me.ChangeAppointmentReminderItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentReminderItem
Me.RepositoryItemDuration2 = New DevExpress.XtraScheduler.UI.RepositoryItemDuration
Me.SwitchToAgendaViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToAgendaViewItem
Me.SwitchToFullWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToFullWeekViewItem
Me.SwitchToGanttViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToGanttViewItem
Me.AppointmentRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.AppointmentRibbonPageGroup
Me.HomeRibbonPage1 = New DevExpress.XtraScheduler.UI.HomeRibbonPage
Me.NavigatorRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.NavigatorRibbonPageGroup
Me.GroupByRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.GroupByRibbonPageGroup
Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
Me.ExportItem1 = New DevExpress.XtraBars.BarButtonItem
Me.ActiveViewRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ActiveViewRibbonPageGroup
Me.ViewRibbonPage1 = New DevExpress.XtraScheduler.UI.ViewRibbonPage
Me.TimeScaleRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup
Me.LayoutRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup
Me.ActionsRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ActionsRibbonPageGroup
Me.AppointmentRibbonPage1 = New DevExpress.XtraScheduler.UI.AppointmentRibbonPage
Me.OptionsRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.OptionsRibbonPageGroup
Me.CalendarToolsRibbonPageCategory1 = New DevExpress.XtraScheduler.UI.CalendarToolsRibbonPageCategory
Me.RepositoryItemPopupContainerEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
Me.oService = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
Me.DockManager = New DevExpress.XtraBars.Docking.DockManager(Me.components)
Me.AutoHideContainer = New DevExpress.XtraBars.Docking.AutoHideContainer
Me.DockPanel = New DevExpress.XtraBars.Docking.DockPanel
Me.ControlContainer = New DevExpress.XtraBars.Docking.ControlContainer
Me.ScheduleImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
Me.ClientPanel.SuspendLayout()
CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.ViewFilter, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.ViewPopupContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
Me.ViewPopupContainerControl.SuspendLayout()
CType(Me.Collector, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.scheduler, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.storage, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.CalendarList, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.MonthCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.MonthCalendar.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.ViewComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.SchedulerBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemDuration2, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.RepositoryItemPopupContainerEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.DockManager, System.ComponentModel.ISupportInitialize).BeginInit()
Me.AutoHideContainer.SuspendLayout()
Me.DockPanel.SuspendLayout()
Me.ControlContainer.SuspendLayout()
CType(Me.ScheduleImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'RibbonControl
Me.RibbonControl.ExpandCollapseItem.Id = 0
Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ViewBarEditItem, Me.MonthBarEditItem, Me.CalendarFilter, Me.NewAppointmentItem1, Me.NewRecurringAppointmentItem1, Me.NavigateViewBackwardItem1, Me.NavigateViewForwardItem1, Me.GotoTodayItem1, Me.ViewZoomInItem1, Me.ViewZoomOutItem1, Me.SwitchToDayViewItem1, Me.SwitchToWorkWeekViewItem1, Me.SwitchToWeekViewItem1, Me.SwitchToMonthViewItem1, Me.SwitchToTimelineViewItem1, Me.GroupByNoneItem1, Me.GroupByDateItem1, Me.GroupByResourceItem1, Me.SwitchTimeScalesItem1, Me.ChangeScaleWidthItem1, Me.SwitchTimeScalesCaptionItem1, Me.SwitchCompressWeekendItem1, Me.SwitchShowWorkTimeOnlyItem1, Me.SwitchCellsAutoHeightItem1, Me.ChangeSnapToCellsUIItem1, Me.EditAppointmentQueryItem1, Me.EditOccurrenceUICommandItem1, Me.EditSeriesUICommandItem1, Me.DeleteAppointmentsItem1, Me.DeleteOccurrenceItem1, Me.DeleteSeriesItem1, Me.SplitAppointmentItem1, Me.ChangeAppointmentStatusItem1, Me.ChangeAppointmentLabelItem1, Me.ToggleRecurrenceItem1, Me.ChangeAppointmentReminderItem1, Me.Filter, Me.BE_User, Me.BarButtonItem1, Me.BarButtonItem2, Me.ExportItem1, Me.SwitchToAgendaViewItem1, Me.SwitchToFullWeekViewItem1, Me.SwitchToGanttViewItem1})
Me.RibbonControl.LargeImages = Me.ScheduleImageCollection
Me.RibbonControl.MaxItemId = 92
Me.RibbonControl.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.CalendarToolsRibbonPageCategory1})
Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.HomeRibbonPage1, Me.ViewRibbonPage1})
Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1, Me.RepositoryItemDuration1, Me.RepositoryItemComboBox1, Me.RepositoryItemComboBox2, Me.ViewComboBox, Me.CalendarList, Me.RepositoryItemPopupContainerEdit1, Me.RepositoryItemSpinEdit2, Me.RepositoryItemDuration2, Me.RepositoryItemPopupContainerEdit2, Me.ViewFilter, Me.ComboUsers})
Me.RibbonControl.Size = New System.Drawing.Size(1014, 130)
Me.RibbonControl.Toolbar.ShowCustomizeItem = False
'ClientPanel
Me.ClientPanel.Controls.Add(Me.ViewPopupContainerControl)
Me.ClientPanel.Controls.Add(Me.scheduler)
Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
Me.ClientPanel.Size = New System.Drawing.Size(995, 558)
'GeneralSmallImageCollection
Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Workflow")
Me.GeneralSmallImageCollection.Images.SetKeyName(1, "ScheduleSymbol5521")
Me.GeneralSmallImageCollection.Images.SetKeyName(2, "ScheduleSymbol5844")
Me.GeneralSmallImageCollection.Images.SetKeyName(3, "ScheduleSymbol5536")
Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Symbol7845.ico")
'RibbonPageGroup1
Me.RibbonPageGroup1.ItemLinks.Add(Me.Filter)
Me.RibbonPageGroup1.ItemLinks.Add(Me.BE_User)
Me.RibbonPageGroup1.ItemLinks.Add(Me.MonthBarEditItem)
Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem1)
Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem2)
Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
Me.RibbonPageGroup1.Text = "Time Zone"
'BE_User
Me.BE_User.Edit = Me.ComboUsers
Me.BE_User.EditWidth = 150
Me.BE_User.Name = "BE_User"
'
'ComboUsers
'
Me.ComboUsers.AutoHeight = False
Me.ComboUsers.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.ComboUsers.Name = "ComboUsers"
Me.ComboUsers.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
'
'Filter
'
Me.Filter.Caption = "Filter"
Me.Filter.Edit = Me.ViewFilter
Me.Filter.EditWidth = 150
Me.Filter.Id = 83
Me.Filter.Name = "Filter"
'ViewFilter
Me.ViewFilter.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.ViewFilter.Name = "ViewFilter"
Me.ViewFilter.PopupControl = Me.ViewPopupContainerControl
'ViewPopupContainerControl
Me.ViewPopupContainerControl.Controls.Add(Me.Collector)
Me.ViewPopupContainerControl.Location = New System.Drawing.Point(76, 65)
Me.ViewPopupContainerControl.Name = "ViewPopupContainerControl"
Me.ViewPopupContainerControl.Size = New System.Drawing.Size(158, 105)
Me.ViewPopupContainerControl.TabIndex = 3
'Collector
Me.Collector.CheckMode = DevExpress.XtraEditors.CheckMode.Single
Me.Collector.CheckOnClick = True
Me.Collector.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
Me.Collector.Dock = System.Windows.Forms.DockStyle.Fill
Me.Collector.Location = New System.Drawing.Point(0, 0)
Me.Collector.Name = "Collector"
Me.Collector.SchedulerControl = Me.scheduler
Me.Collector.Size = New System.Drawing.Size(158, 105)
Me.Collector.TabIndex = 0
'scheduler
Me.scheduler.DataStorage = Me.storage
Me.scheduler.Dock = System.Windows.Forms.DockStyle.Fill
Me.scheduler.GroupType = DevExpress.XtraScheduler.SchedulerGroupType.Resource
Me.scheduler.Location = New System.Drawing.Point(0, 0)
Me.scheduler.MenuManager = Me.RibbonControl
Me.scheduler.Name = "scheduler"
Me.scheduler.OptionsBehavior.SelectOnRightClick = True
Me.scheduler.OptionsCustomization.AllowAppointmentConflicts = DevExpress.XtraScheduler.AppointmentConflictsMode.Custom
Me.scheduler.OptionsCustomization.AllowAppointmentDelete = DevExpress.XtraScheduler.UsedAppointmentType.None
Me.scheduler.OptionsCustomization.AllowAppointmentDragBetweenResources = DevExpress.XtraScheduler.UsedAppointmentType.None
Me.scheduler.OptionsCustomization.AllowAppointmentMultiSelect = False
Me.scheduler.OptionsCustomization.AllowAppointmentResize = DevExpress.XtraScheduler.UsedAppointmentType.Custom
Me.scheduler.Size = New System.Drawing.Size(995, 558)
Me.scheduler.Start = New Date(2018, 1, 5, 0, 0, 0, 0)
Me.scheduler.TabIndex = 0
Me.scheduler.Text = "SchedulerControl1"
Me.scheduler.Views.AgendaView.Enabled = False
Me.scheduler.Views.DayView.TimeRulers.Add(TimeRuler1)
Me.scheduler.Views.FullWeekView.DisplayName = "Seven-Day Week"
Me.scheduler.Views.FullWeekView.Enabled = True
Me.scheduler.Views.FullWeekView.ShortDisplayName = "7-Week"
Me.scheduler.Views.GanttView.Enabled = False
Me.scheduler.Views.WorkWeekView.TimeRulers.Add(TimeRuler2)
'storage
Me.storage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("MinetraSchedule", "MinetraSchedule", DevExpress.XtraScheduler.FieldValueType.Integer))
'MonthBarEditItem
Me.MonthBarEditItem.Caption = "Activity Types"
Me.MonthBarEditItem.Edit = Me.CalendarList
Me.MonthBarEditItem.EditWidth = 150
Me.MonthBarEditItem.Id = 46
Me.MonthBarEditItem.Name = "MonthBarEditItem"
'CalendarList
Me.CalendarList.AutoHeight = False
Me.CalendarList.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.CalendarList.Name = "CalendarList"
Me.CalendarList.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
'BarButtonItem1
Me.BarButtonItem1.Caption = "SwitchToDayViewItem"
Me.BarButtonItem1.Id = 84
Me.BarButtonItem1.Name = "BarButtonItem1"
'BarButtonItem2
Me.BarButtonItem2.Caption = "SwitchToWorkWeekViewItem"
Me.BarButtonItem2.Id = 86
Me.BarButtonItem2.Name = "BarButtonItem2"
'CalendarFilter
Me.CalendarFilter.Caption = "Month"
Me.CalendarFilter.Edit = Me.RepositoryItemPopupContainerEdit1
Me.CalendarFilter.EditWidth = 18
Me.CalendarFilter.Id = 47
Me.CalendarFilter.Name = "CalendarFilter"
'RepositoryItemPopupContainerEdit1
Me.RepositoryItemPopupContainerEdit1.AutoHeight = False
Me.RepositoryItemPopupContainerEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.RepositoryItemPopupContainerEdit1.Name = "RepositoryItemPopupContainerEdit1"
'MonthCalendar
Me.MonthCalendar.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.MonthCalendar.CellPadding = New System.Windows.Forms.Padding(2)
Me.MonthCalendar.Dock = System.Windows.Forms.DockStyle.Fill
Me.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Sunday
Me.MonthCalendar.Location = New System.Drawing.Point(0, 0)
Me.MonthCalendar.Name = "MonthCalendar"
Me.MonthCalendar.SchedulerControl = Me.scheduler
Me.MonthCalendar.ShowFooter = False
Me.MonthCalendar.ShowHeader = False
Me.MonthCalendar.ShowTodayButton = False
Me.MonthCalendar.Size = New System.Drawing.Size(191, 391)
Me.MonthCalendar.TabIndex = 1
'ViewBarEditItem
Me.ViewBarEditItem.Caption = "Print Preview"
Me.ViewBarEditItem.Edit = Me.ViewComboBox
Me.ViewBarEditItem.EditWidth = 130
Me.ViewBarEditItem.Id = 45
Me.ViewBarEditItem.Name = "ViewBarEditItem"
'ViewComboBox
Me.ViewComboBox.AutoHeight = False
Me.ViewComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.ViewComboBox.Name = "ViewComboBox"
'RepositoryItemSpinEdit1
Me.RepositoryItemSpinEdit1.AutoHeight = False
Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
Me.RepositoryItemSpinEdit1.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
Me.RepositoryItemSpinEdit1.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
'RepositoryItemDuration1
Me.RepositoryItemDuration1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
Me.RepositoryItemDuration1.AutoHeight = False
Me.RepositoryItemDuration1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.RepositoryItemDuration1.DisabledStateText = Nothing
Me.RepositoryItemDuration1.Name = "RepositoryItemDuration1"
Me.RepositoryItemDuration1.NullValuePromptShowForEmptyValue = True
Me.RepositoryItemDuration1.ShowEmptyItem = True
Me.RepositoryItemDuration1.ValidateOnEnterKey = True
'RepositoryItemComboBox1
Me.RepositoryItemComboBox1.AutoHeight = False
Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"Personal", "Private", "Confidential"})
Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
'RepositoryItemComboBox2
Me.RepositoryItemComboBox2.AutoHeight = False
Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
'SchedulerBarController1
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
Me.SchedulerBarController1.BarItems.Add(Me.GroupByNoneItem1)
Me.SchedulerBarController1.BarItems.Add(Me.GroupByDateItem1)
Me.SchedulerBarController1.BarItems.Add(Me.GroupByResourceItem1)
Me.SchedulerBarController1.BarItems.Add(Me.SwitchTimeScalesItem1)
Me.SchedulerBarController1.BarItems.Add(Me.ChangeScaleWidthItem1)
Me.SchedulerBarController1.BarItems.Add(Me.SwitchTimeScalesCaptionItem1)
Me.SchedulerBarController1.BarItems.Add(Me.SwitchCompressWeekendItem1)
Me.SchedulerBarController1.BarItems.Add(Me.SwitchShowWorkTimeOnlyItem1)
Me.SchedulerBarController1.BarItems.Add(Me.SwitchCellsAutoHeightItem1)
Me.SchedulerBarController1.BarItems.Add(Me.ChangeSnapToCellsUIItem1)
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
Me.SchedulerBarController1.BarItems.Add(Me.SwitchToAgendaViewItem1)
Me.SchedulerBarController1.BarItems.Add(Me.SwitchToFullWeekViewItem1)
Me.SchedulerBarController1.BarItems.Add(Me.SwitchToGanttViewItem1)
Me.SchedulerBarController1.Control = Me.scheduler
'NewAppointmentItem1
Me.NewAppointmentItem1.Caption = ""
Me.NewAppointmentItem1.Id = 48
Me.NewAppointmentItem1.Name = "NewAppointmentItem1"
ToolTipTitleItem1.Text = ""
ToolTipItem1.LeftIndent = 6
ToolTipItem1.Text = ""
SuperToolTip1.Items.Add(ToolTipTitleItem1)
SuperToolTip1.Items.Add(ToolTipItem1)
Me.NewAppointmentItem1.SuperTip = SuperToolTip1
'NewRecurringAppointmentItem1
Me.NewRecurringAppointmentItem1.Caption = ""
Me.NewRecurringAppointmentItem1.Id = 49
Me.NewRecurringAppointmentItem1.Name = "NewRecurringAppointmentItem1"
ToolTipTitleItem2.Text = ""
ToolTipItem2.LeftIndent = 6
ToolTipItem2.Text = ""
SuperToolTip2.Items.Add(ToolTipTitleItem2)
SuperToolTip2.Items.Add(ToolTipItem2)
Me.NewRecurringAppointmentItem1.SuperTip = SuperToolTip2
'NavigateViewBackwardItem1
Me.NavigateViewBackwardItem1.Id = 50
Me.NavigateViewBackwardItem1.Name = "NavigateViewBackwardItem1"
'NavigateViewForwardItem1
Me.NavigateViewForwardItem1.Id = 51
Me.NavigateViewForwardItem1.Name = "NavigateViewForwardItem1"
'GotoTodayItem1
Me.GotoTodayItem1.Id = 52
Me.GotoTodayItem1.Name = "GotoTodayItem1"
'ViewZoomInItem1
Me.ViewZoomInItem1.Id = 53
Me.ViewZoomInItem1.Name = "ViewZoomInItem1"
'ViewZoomOutItem1
Me.ViewZoomOutItem1.Id = 54
Me.ViewZoomOutItem1.Name = "ViewZoomOutItem1"
'SwitchToDayViewItem1
Me.SwitchToDayViewItem1.Id = 55
Me.SwitchToDayViewItem1.Name = "SwitchToDayViewItem1"
'SwitchToWorkWeekViewItem1
Me.SwitchToWorkWeekViewItem1.Id = 56
Me.SwitchToWorkWeekViewItem1.Name = "SwitchToWorkWeekViewItem1"
'SwitchToWeekViewItem1
Me.SwitchToWeekViewItem1.Id = 57
Me.SwitchToWeekViewItem1.Name = "SwitchToWeekViewItem1"
ToolTipTitleItem3.Text = ""
ToolTipItem3.LeftIndent = 6
ToolTipItem3.Text = ""
SuperToolTip3.Items.Add(ToolTipTitleItem3)
SuperToolTip3.Items.Add(ToolTipItem3)
Me.SwitchToWeekViewItem1.SuperTip = SuperToolTip3
'SwitchToMonthViewItem1
Me.SwitchToMonthViewItem1.Id = 58
Me.SwitchToMonthViewItem1.Name = "SwitchToMonthViewItem1"
ToolTipTitleItem4.Text = ""
ToolTipItem4.LeftIndent = 6
ToolTipItem4.Text = ""
SuperToolTip4.Items.Add(ToolTipTitleItem4)
SuperToolTip4.Items.Add(ToolTipItem4)
Me.SwitchToMonthViewItem1.SuperTip = SuperToolTip4
'SwitchToTimelineViewItem1
Me.SwitchToTimelineViewItem1.Id = 59
Me.SwitchToTimelineViewItem1.Name = "SwitchToTimelineViewItem1"
ToolTipTitleItem5.Text = ""
ToolTipItem5.LeftIndent = 6
ToolTipItem5.Text = ""
SuperToolTip5.Items.Add(ToolTipTitleItem5)
SuperToolTip5.Items.Add(ToolTipItem5)
Me.SwitchToTimelineViewItem1.SuperTip = SuperToolTip5
'GroupByNoneItem1
Me.GroupByNoneItem1.Id = 61
Me.GroupByNoneItem1.Name = "GroupByNoneItem1"
'GroupByDateItem1
Me.GroupByDateItem1.Id = 62
Me.GroupByDateItem1.Name = "GroupByDateItem1"
'GroupByResourceItem1
Me.GroupByResourceItem1.Id = 63
Me.GroupByResourceItem1.Name = "GroupByResourceItem1"
'SwitchTimeScalesItem1
Me.SwitchTimeScalesItem1.Id = 64
Me.SwitchTimeScalesItem1.Name = "SwitchTimeScalesItem1"
'ChangeScaleWidthItem1
Me.ChangeScaleWidthItem1.Edit = Me.RepositoryItemSpinEdit2
Me.ChangeScaleWidthItem1.Id = 65
Me.ChangeScaleWidthItem1.Name = "ChangeScaleWidthItem1"
Me.ChangeScaleWidthItem1.UseCommandCaption = True
'RepositoryItemSpinEdit2
Me.RepositoryItemSpinEdit2.AutoHeight = False
Me.RepositoryItemSpinEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
Me.RepositoryItemSpinEdit2.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
Me.RepositoryItemSpinEdit2.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
Me.RepositoryItemSpinEdit2.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
Me.RepositoryItemSpinEdit2.Name = "RepositoryItemSpinEdit2"
'SwitchTimeScalesCaptionItem1
Me.SwitchTimeScalesCaptionItem1.Id = 66
Me.SwitchTimeScalesCaptionItem1.Name = "SwitchTimeScalesCaptionItem1"
'SwitchCompressWeekendItem1
Me.SwitchCompressWeekendItem1.Id = 67
Me.SwitchCompressWeekendItem1.Name = "SwitchCompressWeekendItem1"
'SwitchShowWorkTimeOnlyItem1
Me.SwitchShowWorkTimeOnlyItem1.Id = 68
Me.SwitchShowWorkTimeOnlyItem1.Name = "SwitchShowWorkTimeOnlyItem1"
'SwitchCellsAutoHeightItem1
Me.SwitchCellsAutoHeightItem1.Id = 69
Me.SwitchCellsAutoHeightItem1.Name = "SwitchCellsAutoHeightItem1"
'ChangeSnapToCellsUIItem1
Me.ChangeSnapToCellsUIItem1.Id = 70
Me.ChangeSnapToCellsUIItem1.Name = "ChangeSnapToCellsUIItem1"
'EditAppointmentQueryItem1
Me.EditAppointmentQueryItem1.Id = 71
Me.EditAppointmentQueryItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.EditOccurrenceUICommandItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.EditSeriesUICommandItem1)})
Me.EditAppointmentQueryItem1.Name = "EditAppointmentQueryItem1"
Me.EditAppointmentQueryItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
ToolTipTitleItem6.Text = ""
ToolTipItem6.LeftIndent = 6
ToolTipItem6.Text = "Time Zone Editor"
SuperToolTip6.Items.Add(ToolTipTitleItem6)
SuperToolTip6.Items.Add(ToolTipItem6)
Me.EditAppointmentQueryItem1.SuperTip = SuperToolTip6
'EditOccurrenceUICommandItem1
Me.EditOccurrenceUICommandItem1.Id = 72
Me.EditOccurrenceUICommandItem1.Name = "EditOccurrenceUICommandItem1"
'EditSeriesUICommandItem1
Me.EditSeriesUICommandItem1.Id = 73
Me.EditSeriesUICommandItem1.Name = "EditSeriesUICommandItem1"
'DeleteAppointmentsItem1
Me.DeleteAppointmentsItem1.Id = 74
Me.DeleteAppointmentsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteOccurrenceItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteSeriesItem1)})
Me.DeleteAppointmentsItem1.Name = "DeleteAppointmentsItem1"
Me.DeleteAppointmentsItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
'DeleteOccurrenceItem1
Me.DeleteOccurrenceItem1.Id = 75
Me.DeleteOccurrenceItem1.Name = "DeleteOccurrenceItem1"
'DeleteSeriesItem1
Me.DeleteSeriesItem1.Id = 76
Me.DeleteSeriesItem1.Name = "DeleteSeriesItem1"
'SplitAppointmentItem1
Me.SplitAppointmentItem1.Id = 77
Me.SplitAppointmentItem1.Name = "SplitAppointmentItem1"
'ChangeAppointmentStatusItem1
Me.ChangeAppointmentStatusItem1.Id = 78
Me.ChangeAppointmentStatusItem1.Name = "ChangeAppointmentStatusItem1"
ToolTipTitleItem7.Text = ""
ToolTipItem7.LeftIndent = 6
ToolTipItem7.Text = ""
SuperToolTip7.Items.Add(ToolTipTitleItem7)
SuperToolTip7.Items.Add(ToolTipItem7)
Me.ChangeAppointmentStatusItem1.SuperTip = SuperToolTip7
'ChangeAppointmentLabelItem1
Me.ChangeAppointmentLabelItem1.Id = 79
Me.ChangeAppointmentLabelItem1.Name = "ChangeAppointmentLabelItem1"
ToolTipTitleItem8.Text = ""
ToolTipItem8.LeftIndent = 6
ToolTipItem8.Text = ""
SuperToolTip8.Items.Add(ToolTipTitleItem8)
SuperToolTip8.Items.Add(ToolTipItem8)
Me.ChangeAppointmentLabelItem1.SuperTip = SuperToolTip8
'ToggleRecurrenceItem1
Me.ToggleRecurrenceItem1.Id = 80
Me.ToggleRecurrenceItem1.Name = "ToggleRecurrenceItem1"
ToolTipTitleItem9.Text = ""
ToolTipItem9.LeftIndent = 6
ToolTipItem9.Text = ""
SuperToolTip9.Items.Add(ToolTipTitleItem9)
SuperToolTip9.Items.Add(ToolTipItem9)
Me.ToggleRecurrenceItem1.SuperTip = SuperToolTip9
'ChangeAppointmentReminderItem1
Me.ChangeAppointmentReminderItem1.Edit = Me.RepositoryItemDuration2
Me.ChangeAppointmentReminderItem1.Id = 81
Me.ChangeAppointmentReminderItem1.Name = "ChangeAppointmentReminderItem1"
ToolTipTitleItem10.Text = ""
ToolTipItem10.LeftIndent = 6
ToolTipItem10.Text = ""
SuperToolTip10.Items.Add(ToolTipTitleItem10)
SuperToolTip10.Items.Add(ToolTipItem10)
Me.ChangeAppointmentReminderItem1.SuperTip = SuperToolTip10
'RepositoryItemDuration2
Me.RepositoryItemDuration2.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
Me.RepositoryItemDuration2.AutoHeight = False
Me.RepositoryItemDuration2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.RepositoryItemDuration2.DisabledStateText = Nothing
Me.RepositoryItemDuration2.Name = "RepositoryItemDuration2"
Me.RepositoryItemDuration2.NullValuePromptShowForEmptyValue = True
Me.RepositoryItemDuration2.ShowEmptyItem = True
Me.RepositoryItemDuration2.ValidateOnEnterKey = True
'SwitchToAgendaViewItem1
Me.SwitchToAgendaViewItem1.Id = 89
Me.SwitchToAgendaViewItem1.Name = "SwitchToAgendaViewItem1"
ToolTipTitleItem11.Text = ""
ToolTipItem11.LeftIndent = 6
ToolTipItem11.Text = ""
SuperToolTip11.Items.Add(ToolTipTitleItem11)
SuperToolTip11.Items.Add(ToolTipItem11)
Me.SwitchToAgendaViewItem1.SuperTip = SuperToolTip11
'SwitchToFullWeekViewItem1
Me.SwitchToFullWeekViewItem1.Caption = "Canvas"
Me.SwitchToFullWeekViewItem1.Id = 90
Me.SwitchToFullWeekViewItem1.Name = "SwitchToFullWeekViewItem1"
'SwitchToGanttViewItem1
Me.SwitchToGanttViewItem1.Id = 91
Me.SwitchToGanttViewItem1.Name = "SwitchToGanttViewItem1"
'AppointmentRibbonPageGroup1
Me.AppointmentRibbonPageGroup1.ItemLinks.Add(Me.NewAppointmentItem1)
Me.AppointmentRibbonPageGroup1.ItemLinks.Add(Me.NewRecurringAppointmentItem1)
Me.AppointmentRibbonPageGroup1.Name = "AppointmentRibbonPageGroup1"
Me.AppointmentRibbonPageGroup1.Text = ""
'HomeRibbonPage1
Me.HomeRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.AppointmentRibbonPageGroup1, Me.NavigatorRibbonPageGroup1, Me.GroupByRibbonPageGroup1, Me.RibbonPageGroup2})
Me.HomeRibbonPage1.Name = "HomeRibbonPage1"
'NavigatorRibbonPageGroup1
Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.NavigateViewBackwardItem1)
Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.NavigateViewForwardItem1)
Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.GotoTodayItem1)
Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewZoomInItem1)
Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewZoomOutItem1)
Me.NavigatorRibbonPageGroup1.Name = "NavigatorRibbonPageGroup1"
Me.NavigatorRibbonPageGroup1.Text = ""
'GroupByRibbonPageGroup1
Me.GroupByRibbonPageGroup1.ItemLinks.Add(Me.GroupByNoneItem1)
Me.GroupByRibbonPageGroup1.ItemLinks.Add(Me.GroupByDateItem1)
Me.GroupByRibbonPageGroup1.ItemLinks.Add(Me.GroupByResourceItem1)
Me.GroupByRibbonPageGroup1.Name = "GroupByRibbonPageGroup1"
Me.GroupByRibbonPageGroup1.Text = ""
'RibbonPageGroup2
Me.RibbonPageGroup2.ItemLinks.Add(Me.ExportItem1)
Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
Me.RibbonPageGroup2.Text = "View"
'ExportItem1
Me.ExportItem1.Caption = "Export"
Me.ExportItem1.Id = 87
Me.ExportItem1.ImageOptions.Image = CType(resources.GetObject("ExportItem1.ImageOptions.Image"), System.Drawing.Image)
Me.ExportItem1.Name = "ExportItem1"
Me.ExportItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
'ActiveViewRibbonPageGroup1
Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToDayViewItem1)
Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToWeekViewItem1)
Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToWorkWeekViewItem1)
Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToFullWeekViewItem1)
Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToMonthViewItem1)
Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToTimelineViewItem1)
Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToAgendaViewItem1)
Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToGanttViewItem1)
Me.ActiveViewRibbonPageGroup1.Name = "ActiveViewRibbonPageGroup1"
Me.ActiveViewRibbonPageGroup1.Text = ""
'ViewRibbonPage1
Me.ViewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ActiveViewRibbonPageGroup1, Me.TimeScaleRibbonPageGroup1, Me.LayoutRibbonPageGroup1})
Me.ViewRibbonPage1.Name = "ViewRibbonPage1"
'TimeScaleRibbonPageGroup1
Me.TimeScaleRibbonPageGroup1.ItemLinks.Add(Me.SwitchTimeScalesItem1)
Me.TimeScaleRibbonPageGroup1.ItemLinks.Add(Me.ChangeScaleWidthItem1)
Me.TimeScaleRibbonPageGroup1.ItemLinks.Add(Me.SwitchTimeScalesCaptionItem1)
Me.TimeScaleRibbonPageGroup1.Name = "TimeScaleRibbonPageGroup1"
Me.TimeScaleRibbonPageGroup1.Text = ""
'LayoutRibbonPageGroup1
Me.LayoutRibbonPageGroup1.ItemLinks.Add(Me.SwitchCompressWeekendItem1)
Me.LayoutRibbonPageGroup1.ItemLinks.Add(Me.SwitchShowWorkTimeOnlyItem1)
Me.LayoutRibbonPageGroup1.ItemLinks.Add(Me.SwitchCellsAutoHeightItem1)
Me.LayoutRibbonPageGroup1.ItemLinks.Add(Me.ChangeSnapToCellsUIItem1)
Me.LayoutRibbonPageGroup1.Name = "LayoutRibbonPageGroup1"
Me.LayoutRibbonPageGroup1.Text = ""
'ActionsRibbonPageGroup1
Me.ActionsRibbonPageGroup1.ItemLinks.Add(Me.EditAppointmentQueryItem1)
Me.ActionsRibbonPageGroup1.Name = "ActionsRibbonPageGroup1"
Me.ActionsRibbonPageGroup1.Text = ""
'AppointmentRibbonPage1
Me.AppointmentRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ActionsRibbonPageGroup1, Me.OptionsRibbonPageGroup1})
Me.AppointmentRibbonPage1.Name = "AppointmentRibbonPage1"
Me.AppointmentRibbonPage1.Text = "View"
Me.AppointmentRibbonPage1.Visible = False
'OptionsRibbonPageGroup1
Me.OptionsRibbonPageGroup1.ItemLinks.Add(Me.ChangeAppointmentStatusItem1)
Me.OptionsRibbonPageGroup1.ItemLinks.Add(Me.ChangeAppointmentLabelItem1)
Me.OptionsRibbonPageGroup1.ItemLinks.Add(Me.ToggleRecurrenceItem1)
Me.OptionsRibbonPageGroup1.ItemLinks.Add(Me.ChangeAppointmentReminderItem1)
Me.OptionsRibbonPageGroup1.Name = "OptionsRibbonPageGroup1"
Me.OptionsRibbonPageGroup1.Text = ""
'CalendarToolsRibbonPageCategory1
Me.CalendarToolsRibbonPageCategory1.Control = Me.scheduler
Me.CalendarToolsRibbonPageCategory1.Name = "CalendarToolsRibbonPageCategory1"
Me.CalendarToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.AppointmentRibbonPage1})
Me.CalendarToolsRibbonPageCategory1.Visible = False
'RepositoryItemPopupContainerEdit2
Me.RepositoryItemPopupContainerEdit2.AutoHeight = False
Me.RepositoryItemPopupContainerEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.RepositoryItemPopupContainerEdit2.Name = "RepositoryItemPopupContainerEdit2"
'oService
Me.oService.Credentials = Nothing
Me.oService.Url = "http://localhost/Minetra_CoreV5.2/Forms/SafetyAndQuality/xSCC_SSP_PlreqG2E.asmx"
Me.oService.UseDefaultCredentials = False
'DockManager
Me.DockManager.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.AutoHideContainer})
Me.DockManager.DockingOptions.HideImmediatelyOnAutoHide = True
Me.DockManager.DockingOptions.ShowCloseButton = False
Me.DockManager.DockingOptions.ShowMaximizeButton = False
Me.DockManager.Form = Me
Me.DockManager.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl"})
'AutoHideContainer
Me.AutoHideContainer.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
Me.AutoHideContainer.Controls.Add(Me.DockPanel)
Me.AutoHideContainer.Dock = System.Windows.Forms.DockStyle.Right
Me.AutoHideContainer.Location = New System.Drawing.Point(995, 130)
Me.AutoHideContainer.Name = "AutoHideContainer"
Me.AutoHideContainer.Size = New System.Drawing.Size(19, 558)
'DockPanel
Me.DockPanel.Controls.Add(Me.ControlContainer)
Me.DockPanel.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
Me.DockPanel.ID = New System.Guid("d0edb18f-48c2-4816-bb69-c5761ecb4745")
Me.DockPanel.Location = New System.Drawing.Point(0, 0)
Me.DockPanel.Name = "DockPanel"
Me.DockPanel.Options.AllowDockAsTabbedDocument = False
Me.DockPanel.Options.AllowDockFill = False
Me.DockPanel.Options.AllowFloating = False
Me.DockPanel.OriginalSize = New System.Drawing.Size(200, 200)
Me.DockPanel.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Right
Me.DockPanel.SavedIndex = 0
Me.DockPanel.SavedSizeFactor = 1.0R
Me.DockPanel.Size = New System.Drawing.Size(200, 418)
Me.DockPanel.Text = "Calendar"
Me.DockPanel.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
'ControlContainer
Me.ControlContainer.Controls.Add(Me.MonthCalendar)
Me.ControlContainer.Location = New System.Drawing.Point(5, 23)
Me.ControlContainer.Name = "ControlContainer"
Me.ControlContainer.Size = New System.Drawing.Size(191, 391)
Me.ControlContainer.TabIndex = 0
'ScheduleImageCollection
Me.ScheduleImageCollection.ImageSize = New System.Drawing.Size(32, 32)
Me.ScheduleImageCollection.ImageStream = CType(resources.GetObject("ScheduleImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
Me.ScheduleImageCollection.Images.SetKeyName(0, "Workflow.ico")
'xSCC130011
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(1014, 719)
Me.Controls.Add(Me.AutoHideContainer)
Me.Name = "xSCC130011"
Me.Text = "Production Schedule"
Me.Controls.SetChildIndex(Me.RibbonControl, 0)
Me.Controls.SetChildIndex(Me.AutoHideContainer, 0)
Me.Controls.SetChildIndex(Me.ClientPanel, 0)
CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
Me.ClientPanel.ResumeLayout(False)
CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.ViewFilter, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.ViewPopupContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
Me.ViewPopupContainerControl.ResumeLayout(False)
CType(Me.Collector, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.scheduler, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.storage, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.CalendarList, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.MonthCalendar.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.MonthCalendar, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.ViewComboBox, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.SchedulerBarController1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemSpinEdit2, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemDuration2, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.RepositoryItemPopupContainerEdit2, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.DockManager, System.ComponentModel.ISupportInitialize).EndInit()
Me.AutoHideContainer.ResumeLayout(False)
Me.DockPanel.ResumeLayout(False)
Me.ControlContainer.ResumeLayout(False)
CType(Me.ScheduleImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' Filter's editor is ViewFilter, whose popup is ViewPopupContainerControl, so opening it shows
    ''' the Collector list.
    ''' </summary>
    Friend WithEvents Filter As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ViewFilter As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents ViewPopupContainerControl As DevExpress.XtraEditors.PopupContainerControl
    ''' <summary>
    ''' Collector is bound to scheduler, and with CheckMode.Single and CheckOnClick one click checks
    ''' a single resource at a time.
    ''' </summary>
    Friend WithEvents Collector As DevExpress.XtraScheduler.UI.ResourcesCheckedListBoxControl
    ''' <summary>
    ''' Appointments are grouped by resource and cannot be deleted, multi-selected or dragged
    ''' between resources; resize and conflicts are set to Custom, so event handlers decide them.
    ''' </summary>
    Friend WithEvents scheduler As DevExpress.XtraScheduler.SchedulerControl
    ''' <summary>
    ''' Maps the custom field MinetraSchedule, as an Integer, to a data member of the same name.
    ''' </summary>
    Friend WithEvents storage As DevExpress.XtraScheduler.SchedulerStorage
    Friend WithEvents MonthBarEditItem As DevExpress.XtraBars.BarEditItem
    ''' <summary>
    ''' HideTextEditor means a value can only be picked from Items, and no items are filled in here.
    ''' </summary>
    Friend WithEvents CalendarList As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CalendarFilter As DevExpress.XtraBars.BarEditItem
    ''' <summary>
    ''' The date navigator is bound to scheduler and sits in ControlContainer inside the auto-hide
    ''' DockPanel.
    ''' </summary>
    Friend WithEvents MonthCalendar As DevExpress.XtraScheduler.DateNavigator
    Friend WithEvents ViewBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ViewComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Only items added to BarItems act on scheduler, so a new command item also needs adding to
    ''' RibbonControl.Items and to a page group link.
    ''' </summary>
    Friend WithEvents SchedulerBarController1 As DevExpress.XtraScheduler.UI.SchedulerBarController
    Friend WithEvents EditAppointmentQueryItem1 As DevExpress.XtraScheduler.UI.EditAppointmentQueryItem
    Friend WithEvents EditOccurrenceUICommandItem1 As DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem
    Friend WithEvents EditSeriesUICommandItem1 As DevExpress.XtraScheduler.UI.EditSeriesUICommandItem
    Friend WithEvents DeleteAppointmentsItem1 As DevExpress.XtraScheduler.UI.DeleteAppointmentsItem
    Friend WithEvents DeleteOccurrenceItem1 As DevExpress.XtraScheduler.UI.DeleteOccurrenceItem
    Friend WithEvents DeleteSeriesItem1 As DevExpress.XtraScheduler.UI.DeleteSeriesItem
    Friend WithEvents SplitAppointmentItem1 As DevExpress.XtraScheduler.UI.SplitAppointmentItem
    Friend WithEvents ChangeAppointmentStatusItem1 As DevExpress.XtraScheduler.UI.ChangeAppointmentStatusItem
    Friend WithEvents ChangeAppointmentLabelItem1 As DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem
    Friend WithEvents ToggleRecurrenceItem1 As DevExpress.XtraScheduler.UI.ToggleRecurrenceItem
    Friend WithEvents ChangeAppointmentReminderItem1 As DevExpress.XtraScheduler.UI.ChangeAppointmentReminderItem
    Friend WithEvents RepositoryItemDuration2 As DevExpress.XtraScheduler.UI.RepositoryItemDuration
    Friend WithEvents SwitchToAgendaViewItem1 As DevExpress.XtraScheduler.UI.SwitchToAgendaViewItem
    Friend WithEvents SwitchToFullWeekViewItem1 As DevExpress.XtraScheduler.UI.SwitchToFullWeekViewItem
    Friend WithEvents SwitchToGanttViewItem1 As DevExpress.XtraScheduler.UI.SwitchToGanttViewItem
    Friend WithEvents AppointmentRibbonPageGroup1 As DevExpress.XtraScheduler.UI.AppointmentRibbonPageGroup
    Friend WithEvents HomeRibbonPage1 As DevExpress.XtraScheduler.UI.HomeRibbonPage
    Friend WithEvents NavigatorRibbonPageGroup1 As DevExpress.XtraScheduler.UI.NavigatorRibbonPageGroup
    Friend WithEvents GroupByRibbonPageGroup1 As DevExpress.XtraScheduler.UI.GroupByRibbonPageGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' Item Ids run up to 91 and RibbonControl.MaxItemId is 92, so a new item needs an unused Id
    ''' and MaxItemId kept above it.
    ''' </summary>
    Friend WithEvents ExportItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ActiveViewRibbonPageGroup1 As DevExpress.XtraScheduler.UI.ActiveViewRibbonPageGroup
    Friend WithEvents ViewRibbonPage1 As DevExpress.XtraScheduler.UI.ViewRibbonPage
    Friend WithEvents TimeScaleRibbonPageGroup1 As DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup
    Friend WithEvents LayoutRibbonPageGroup1 As DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup
    Friend WithEvents ActionsRibbonPageGroup1 As DevExpress.XtraScheduler.UI.ActionsRibbonPageGroup
    Friend WithEvents AppointmentRibbonPage1 As DevExpress.XtraScheduler.UI.AppointmentRibbonPage
    Friend WithEvents OptionsRibbonPageGroup1 As DevExpress.XtraScheduler.UI.OptionsRibbonPageGroup
    ''' <summary>
    ''' The category and its one AppointmentRibbonPage1 both start hidden.
    ''' </summary>
    Friend WithEvents CalendarToolsRibbonPageCategory1 As DevExpress.XtraScheduler.UI.CalendarToolsRibbonPageCategory
    Friend WithEvents RepositoryItemPopupContainerEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    ''' <summary>
    ''' The proxy's Url is fixed at design time, with no credentials and UseDefaultCredentials off.
    ''' </summary>
    Friend WithEvents oService As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
    Friend WithEvents DockManager As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents AutoHideContainer As DevExpress.XtraBars.Docking.AutoHideContainer
    Friend WithEvents DockPanel As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ControlContainer As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents ScheduleImageCollection As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' ComboUsers disables text editing, so a user can only be chosen from its list.
    ''' </summary>
    Friend WithEvents BE_User As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ComboUsers As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
End Class
End Namespace
