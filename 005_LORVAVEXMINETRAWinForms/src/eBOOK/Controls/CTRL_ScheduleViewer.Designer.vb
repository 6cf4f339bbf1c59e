Namespace eBOOK.Controls
Partial Class CTRL_ScheduleViewer
    Inherits DevExpress.XtraEditors.XtraUserControl


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim schedulerColorSchema1 As DevExpress.XtraScheduler.SchedulerColorSchema = New DevExpress.XtraScheduler.SchedulerColorSchema()
        Dim tR_SB_DayView As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim tR_SB_FullWeekView As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim tR_SB_WorkWeekView As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_ScheduleViewer))
        Me.schedulerControl = New DevExpress.XtraScheduler.SchedulerControl()
        Me.schedulerDataStorage1 = New DevExpress.XtraScheduler.SchedulerDataStorage(Me.components)
        Me.ribbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.openScheduleItem = New DevExpress.XtraScheduler.UI.OpenScheduleItem()
        Me.saveScheduleItem = New DevExpress.XtraScheduler.UI.SaveScheduleItem()
        Me.printPreviewItem = New DevExpress.XtraScheduler.UI.PrintPreviewItem()
        Me.printItem = New DevExpress.XtraScheduler.UI.PrintItem()
        Me.printPageSetupItem = New DevExpress.XtraScheduler.UI.PrintPageSetupItem()
        Me.newAppointmentItem = New DevExpress.XtraScheduler.UI.NewAppointmentItem()
        Me.newRecurringAppointmentItem = New DevExpress.XtraScheduler.UI.NewRecurringAppointmentItem()
        Me.navigateViewBackwardItem = New DevExpress.XtraScheduler.UI.NavigateViewBackwardItem()
        Me.navigateViewForwardItem = New DevExpress.XtraScheduler.UI.NavigateViewForwardItem()
        Me.gotoTodayItem = New DevExpress.XtraScheduler.UI.GotoTodayItem()
        Me.viewZoomInItem = New DevExpress.XtraScheduler.UI.ViewZoomInItem()
        Me.viewZoomOutItem = New DevExpress.XtraScheduler.UI.ViewZoomOutItem()
        Me.switchToDayViewItem = New DevExpress.XtraScheduler.UI.SwitchToDayViewItem()
        Me.switchToWorkWeekViewItem = New DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem()
        Me.switchToWeekViewItem = New DevExpress.XtraScheduler.UI.SwitchToWeekViewItem()
        Me.switchToFullWeekViewItem = New DevExpress.XtraScheduler.UI.SwitchToFullWeekViewItem()
        Me.switchToMonthViewItem = New DevExpress.XtraScheduler.UI.SwitchToMonthViewItem()
        Me.switchToTimelineViewItem = New DevExpress.XtraScheduler.UI.SwitchToTimelineViewItem()
        Me.switchToGanttViewItem = New DevExpress.XtraScheduler.UI.SwitchToGanttViewItem()
        Me.switchToAgendaViewItem = New DevExpress.XtraScheduler.UI.SwitchToAgendaViewItem()
        Me.groupByNoneItem = New DevExpress.XtraScheduler.UI.GroupByNoneItem()
        Me.groupByDateItem = New DevExpress.XtraScheduler.UI.GroupByDateItem()
        Me.groupByResourceItem = New DevExpress.XtraScheduler.UI.GroupByResourceItem()
        Me.switchTimeScalesItem = New DevExpress.XtraScheduler.UI.SwitchTimeScalesItem()
        Me.changeScaleWidthItem = New DevExpress.XtraScheduler.UI.ChangeScaleWidthItem()
        Me.repositorySpinEdit = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.switchTimeScalesCaptionItem1 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesCaptionItem()
        Me.switchCompressWeekendItem = New DevExpress.XtraScheduler.UI.SwitchCompressWeekendItem()
        Me.switchShowWorkTimeOnlyItem = New DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem()
        Me.switchCellsAutoHeightItem = New DevExpress.XtraScheduler.UI.SwitchCellsAutoHeightItem()
        Me.changeSnapToCellsUIItem = New DevExpress.XtraScheduler.UI.ChangeSnapToCellsUIItem()
        Me.editAppointmentQueryItem = New DevExpress.XtraScheduler.UI.EditAppointmentQueryItem()
        Me.editOccurrenceUICommandItem = New DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem()
        Me.editSeriesUICommandItem = New DevExpress.XtraScheduler.UI.EditSeriesUICommandItem()
        Me.deleteAppointmentsItem = New DevExpress.XtraScheduler.UI.DeleteAppointmentsItem()
        Me.deleteOccurrenceItem = New DevExpress.XtraScheduler.UI.DeleteOccurrenceItem()
        Me.deleteSeriesItem = New DevExpress.XtraScheduler.UI.DeleteSeriesItem()
        Me.splitAppointmentItem = New DevExpress.XtraScheduler.UI.SplitAppointmentItem()
        Me.changeAppointmentStatusItem = New DevExpress.XtraScheduler.UI.ChangeAppointmentStatusItem()
        Me.changeAppointmentLabelItem = New DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem()
        Me.toggleRecurrenceItem = New DevExpress.XtraScheduler.UI.ToggleRecurrenceItem()
        Me.changeAppointmentReminderItem = New DevExpress.XtraScheduler.UI.ChangeAppointmentReminderItem()
        Me.repositoryItemDuration1 = New DevExpress.XtraScheduler.UI.RepositoryItemDuration()
        Me.barButtonItem25 = New DevExpress.XtraBars.BarButtonItem()
        Me.barButtonItem26 = New DevExpress.XtraBars.BarButtonItem()
        Me.barButtonItem27 = New DevExpress.XtraBars.BarButtonItem()
        Me.barButtonItem28 = New DevExpress.XtraBars.BarButtonItem()
        Me.contextRibbonPage = New DevExpress.XtraScheduler.UI.CalendarToolsRibbonPageCategory()
        Me.appointmentRibbonPage = New DevExpress.XtraScheduler.UI.AppointmentRibbonPage()
        Me.actionsRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ActionsRibbonPageGroup()
        Me.optionsRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.OptionsRibbonPageGroup()
        Me.fileRibbonPage = New DevExpress.XtraScheduler.UI.FileRibbonPage()
        Me.commonRibbonPageGroup = New DevExpress.XtraScheduler.UI.CommonRibbonPageGroup()
        Me.printRibbonPageGroup = New DevExpress.XtraScheduler.UI.PrintRibbonPageGroup()
        Me.homeRibbonPage = New DevExpress.XtraScheduler.UI.HomeRibbonPage()
        Me.navigatorRibbonPageGroup = New DevExpress.XtraScheduler.UI.NavigatorRibbonPageGroup()
        Me.groupByRibbonPageGroup = New DevExpress.XtraScheduler.UI.GroupByRibbonPageGroup()
        Me.changeFeedColorsItem = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.viewRibbonPage = New DevExpress.XtraScheduler.UI.ViewRibbonPage()
        Me.activeViewRibbonPageGroup = New DevExpress.XtraScheduler.UI.ActiveViewRibbonPageGroup()
        Me.timeScaleRibbonPageGroup = New DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup()
        Me.layoutRibbonPageGroup = New DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup()
        Me.dateNavigator = New DevExpress.XtraScheduler.DateNavigator()
        Me.layoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.splitterItem1 = New DevExpress.XtraLayout.SplitterItem()
        Me.dockManager = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.schedulerBarController1 = New DevExpress.XtraScheduler.UI.SchedulerBarController(Me.components)
        Me.scheduleTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.schedulerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schedulerDataStorage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositorySpinEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemDuration1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateNavigator.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutControl.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schedulerBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'schedulerControl
        '
        Me.schedulerControl.DataStorage = Me.schedulerDataStorage1
        Me.schedulerControl.Location = New System.Drawing.Point(2, 2)
        Me.schedulerControl.MenuManager = Me.ribbonControl
        Me.schedulerControl.Name = StringDecoder.Decode(183399748)
        Me.schedulerControl.OptionsCustomization.AllowAppointmentConflicts = DevExpress.XtraScheduler.AppointmentConflictsMode.Custom
        Me.schedulerControl.OptionsCustomization.AllowAppointmentEdit = CType(5, DevExpress.XtraScheduler.UsedAppointmentType)
        Me.schedulerControl.OptionsCustomization.AllowAppointmentMultiSelect = False
        Me.schedulerControl.OptionsCustomization.AllowInplaceEditor = DevExpress.XtraScheduler.UsedAppointmentType.None
        schedulerColorSchema1.Cell = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        schedulerColorSchema1.CellBorder = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(181, Byte), Integer))
        schedulerColorSchema1.CellBorderDark = System.Drawing.Color.FromArgb(CType(CType(97, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(152, Byte), Integer))
        schedulerColorSchema1.CellLight = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(230, Byte), Integer))
        schedulerColorSchema1.CellLightBorder = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(219, Byte), Integer))
        schedulerColorSchema1.CellLightBorderDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.schedulerControl.ResourceColorSchemas.Add(schedulerColorSchema1)
        Me.schedulerControl.Size = New System.Drawing.Size(766, 478)
        Me.schedulerControl.Start = New Date(2021, 1, 14, 0, 0, 0, 0)
        Me.schedulerControl.TabIndex = 0
        Me.schedulerControl.Text = StringDecoder.Decode(183399748)
        Me.schedulerControl.Views.DayView.ResourcesPerPage = 10
        Me.schedulerControl.Views.DayView.TimeRulers.Add(tR_SB_DayView)
        Me.schedulerControl.Views.FullWeekView.Enabled = True
        Me.schedulerControl.Views.FullWeekView.ResourcesPerPage = 10
        DirectCast(Me.schedulerControl.Views.FullWeekView, DevExpress.XtraScheduler.DayView).TimeRulers.Add(tR_SB_FullWeekView)
        Me.schedulerControl.Views.GanttView.ResourcesPerPage = 10
        Me.schedulerControl.Views.MonthView.ResourcesPerPage = 10
        Me.schedulerControl.Views.TimelineView.ResourcesPerPage = 10
        Me.schedulerControl.Views.WeekView.ResourcesPerPage = 10
        Me.schedulerControl.Views.WorkWeekView.ResourcesPerPage = 10
        DirectCast(Me.schedulerControl.Views.WorkWeekView, DevExpress.XtraScheduler.DayView).TimeRulers.Add(tR_SB_WorkWeekView)
        '
        'schedulerDataStorage1
        '
        Me.schedulerDataStorage1.AppointmentDependencies.AutoReload = False
        Me.schedulerDataStorage1.Labels.ColorSaving = DevExpress.XtraScheduler.DXColorSavingType.ColorInstance
        Me.schedulerDataStorage1.Resources.ColorSaving = DevExpress.XtraScheduler.DXColorSavingType.ColorInstance
        '
        'ribbonControl
        '
        Me.ribbonControl.ExpandCollapseItem.Id = 0
        Me.ribbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ribbonControl.ExpandCollapseItem, Me.ribbonControl.SearchEditItem, Me.openScheduleItem, Me.saveScheduleItem, Me.printPreviewItem, Me.printItem, Me.printPageSetupItem, Me.newAppointmentItem, Me.newRecurringAppointmentItem, Me.navigateViewBackwardItem, Me.navigateViewForwardItem, Me.gotoTodayItem, Me.viewZoomInItem, Me.viewZoomOutItem, Me.switchToDayViewItem, Me.switchToWorkWeekViewItem, Me.switchToWeekViewItem, Me.switchToFullWeekViewItem, Me.switchToMonthViewItem, Me.switchToTimelineViewItem, Me.switchToGanttViewItem, Me.switchToAgendaViewItem, Me.groupByNoneItem, Me.groupByDateItem, Me.groupByResourceItem, Me.switchTimeScalesItem, Me.changeScaleWidthItem, Me.switchTimeScalesCaptionItem1, Me.switchCompressWeekendItem, Me.switchShowWorkTimeOnlyItem, Me.switchCellsAutoHeightItem, Me.changeSnapToCellsUIItem, Me.editAppointmentQueryItem, Me.editOccurrenceUICommandItem, Me.editSeriesUICommandItem, Me.deleteAppointmentsItem, Me.deleteOccurrenceItem, Me.deleteSeriesItem, Me.splitAppointmentItem, Me.changeAppointmentStatusItem, Me.changeAppointmentLabelItem, Me.toggleRecurrenceItem, Me.changeAppointmentReminderItem, Me.barButtonItem25, Me.barButtonItem26, Me.barButtonItem27, Me.barButtonItem28})
        Me.ribbonControl.Location = New System.Drawing.Point(0, 0)
        Me.ribbonControl.MaxItemId = 46
        Me.ribbonControl.Name = StringDecoder.Decode(183424789)
        Me.ribbonControl.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.contextRibbonPage})
        Me.ribbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.fileRibbonPage, Me.homeRibbonPage, Me.viewRibbonPage})
        Me.ribbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repositorySpinEdit, Me.repositoryItemDuration1})
        Me.ribbonControl.Size = New System.Drawing.Size(978, 150)
        Me.ribbonControl.Visible = False
        '
        'openScheduleItem
        '
        Me.openScheduleItem.Id = 1
        Me.openScheduleItem.Name = StringDecoder.Decode(183424878)
        '
        'saveScheduleItem
        '
        Me.saveScheduleItem.Id = 2
        Me.saveScheduleItem.Name = StringDecoder.Decode(183424838)
        '
        'printPreviewItem
        '
        Me.printPreviewItem.Id = 3
        Me.printPreviewItem.Name = StringDecoder.Decode(183424862)
        '
        'printItem
        '
        Me.printItem.Id = 4
        Me.printItem.Name = StringDecoder.Decode(183424950)
        '
        'printPageSetupItem
        '
        Me.printPageSetupItem.Id = 5
        Me.printPageSetupItem.Name = StringDecoder.Decode(183424903)
        '
        'newAppointmentItem
        '
        Me.newAppointmentItem.Id = 6
        Me.newAppointmentItem.Name = StringDecoder.Decode(183397197)
        '
        'newRecurringAppointmentItem
        '
        Me.newRecurringAppointmentItem.Id = 7
        Me.newRecurringAppointmentItem.Name = StringDecoder.Decode(183397321)
        '
        'navigateViewBackwardItem
        '
        Me.navigateViewBackwardItem.Id = 8
        Me.navigateViewBackwardItem.Name = StringDecoder.Decode(183396376)
        '
        'navigateViewForwardItem
        '
        Me.navigateViewForwardItem.Id = 9
        Me.navigateViewForwardItem.Name = StringDecoder.Decode(183396472)
        '
        'gotoTodayItem
        '
        Me.gotoTodayItem.Id = 10
        Me.gotoTodayItem.Name = StringDecoder.Decode(183396443)
        '
        'viewZoomInItem
        '
        Me.viewZoomInItem.Id = 11
        Me.viewZoomInItem.Name = StringDecoder.Decode(183396524)
        '
        'viewZoomOutItem
        '
        Me.viewZoomOutItem.Id = 12
        Me.viewZoomOutItem.Name = StringDecoder.Decode(183396486)
        '
        'switchToDayViewItem
        '
        Me.switchToDayViewItem.Id = 13
        Me.switchToDayViewItem.Name = StringDecoder.Decode(183396505)
        '
        'switchToWorkWeekViewItem
        '
        Me.switchToWorkWeekViewItem.Id = 14
        Me.switchToWorkWeekViewItem.Name = StringDecoder.Decode(183396596)
        '
        'switchToWeekViewItem
        '
        Me.switchToWeekViewItem.Id = 15
        Me.switchToWeekViewItem.Name = StringDecoder.Decode(183396564)
        '
        'switchToFullWeekViewItem
        '
        Me.switchToFullWeekViewItem.Id = 16
        Me.switchToFullWeekViewItem.Name = StringDecoder.Decode(183395150)
        '
        'switchToMonthViewItem
        '
        Me.switchToMonthViewItem.Id = 17
        Me.switchToMonthViewItem.Name = StringDecoder.Decode(183396688)
        '
        'switchToTimelineViewItem
        '
        Me.switchToTimelineViewItem.Id = 18
        Me.switchToTimelineViewItem.Name = StringDecoder.Decode(183396830)
        '
        'switchToGanttViewItem
        '
        Me.switchToGanttViewItem.Id = 19
        Me.switchToGanttViewItem.Name = StringDecoder.Decode(183395246)
        '
        'switchToAgendaViewItem
        '
        Me.switchToAgendaViewItem.Id = 20
        Me.switchToAgendaViewItem.Name = StringDecoder.Decode(183395055)
        '
        'groupByNoneItem
        '
        Me.groupByNoneItem.Id = 21
        Me.groupByNoneItem.Name = StringDecoder.Decode(183398058)
        '
        'groupByDateItem
        '
        Me.groupByDateItem.Id = 22
        Me.groupByDateItem.Name = StringDecoder.Decode(183398077)
        '
        'groupByResourceItem
        '
        Me.groupByResourceItem.Id = 23
        Me.groupByResourceItem.Name = StringDecoder.Decode(183398036)
        '
        'switchTimeScalesItem
        '
        Me.switchTimeScalesItem.Id = 24
        Me.switchTimeScalesItem.Name = StringDecoder.Decode(183398131)
        '
        'changeScaleWidthItem
        '
        Me.changeScaleWidthItem.Edit = Me.repositorySpinEdit
        Me.changeScaleWidthItem.Id = 25
        Me.changeScaleWidthItem.Name = StringDecoder.Decode(183398095)
        Me.changeScaleWidthItem.UseCommandCaption = True
        '
        'repositorySpinEdit
        '
        Me.repositorySpinEdit.AutoHeight = False
        Me.repositorySpinEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositorySpinEdit.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.repositorySpinEdit.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.repositorySpinEdit.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.repositorySpinEdit.Name = StringDecoder.Decode(183397012)
        '
        'switchTimeScalesCaptionItem1
        '
        Me.switchTimeScalesCaptionItem1.Id = 26
        Me.switchTimeScalesCaptionItem1.Name = StringDecoder.Decode(183398149)
        '
        'switchCompressWeekendItem
        '
        Me.switchCompressWeekendItem.Id = 27
        Me.switchCompressWeekendItem.Name = StringDecoder.Decode(183398248)
        '
        'switchShowWorkTimeOnlyItem
        '
        Me.switchShowWorkTimeOnlyItem.Id = 28
        Me.switchShowWorkTimeOnlyItem.Name = StringDecoder.Decode(183398217)
        '
        'switchCellsAutoHeightItem
        '
        Me.switchCellsAutoHeightItem.Id = 29
        Me.switchCellsAutoHeightItem.Name = StringDecoder.Decode(183398319)
        '
        'changeSnapToCellsUIItem
        '
        Me.changeSnapToCellsUIItem.Id = 30
        Me.changeSnapToCellsUIItem.Name = StringDecoder.Decode(183398284)
        '
        'editAppointmentQueryItem
        '
        Me.editAppointmentQueryItem.Id = 31
        Me.editAppointmentQueryItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.editOccurrenceUICommandItem), New DevExpress.XtraBars.LinkPersistInfo(Me.editSeriesUICommandItem)})
        Me.editAppointmentQueryItem.Name = StringDecoder.Decode(183398383)
        Me.editAppointmentQueryItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'editOccurrenceUICommandItem
        '
        Me.editOccurrenceUICommandItem.Id = 32
        Me.editOccurrenceUICommandItem.Name = StringDecoder.Decode(183397379)
        '
        'editSeriesUICommandItem
        '
        Me.editSeriesUICommandItem.Id = 33
        Me.editSeriesUICommandItem.Name = StringDecoder.Decode(183397478)
        '
        'deleteAppointmentsItem
        '
        Me.deleteAppointmentsItem.Id = 34
        Me.deleteAppointmentsItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.deleteOccurrenceItem), New DevExpress.XtraBars.LinkPersistInfo(Me.deleteSeriesItem)})
        Me.deleteAppointmentsItem.Name = StringDecoder.Decode(183397441)
        Me.deleteAppointmentsItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'deleteOccurrenceItem
        '
        Me.deleteOccurrenceItem.Id = 35
        Me.deleteOccurrenceItem.Name = StringDecoder.Decode(183397539)
        '
        'deleteSeriesItem
        '
        Me.deleteSeriesItem.Id = 36
        Me.deleteSeriesItem.Name = StringDecoder.Decode(183397567)
        '
        'splitAppointmentItem
        '
        Me.splitAppointmentItem.Id = 37
        Me.splitAppointmentItem.Name = StringDecoder.Decode(183397527)
        '
        'changeAppointmentStatusItem
        '
        Me.changeAppointmentStatusItem.Id = 38
        Me.changeAppointmentStatusItem.Name = StringDecoder.Decode(183397619)
        '
        'changeAppointmentLabelItem
        '
        Me.changeAppointmentLabelItem.Id = 39
        Me.changeAppointmentLabelItem.Name = StringDecoder.Decode(183397728)
        '
        'toggleRecurrenceItem
        '
        Me.toggleRecurrenceItem.Id = 40
        Me.toggleRecurrenceItem.Name = StringDecoder.Decode(183397772)
        '
        'changeAppointmentReminderItem
        '
        Me.changeAppointmentReminderItem.Edit = Me.repositoryItemDuration1
        Me.changeAppointmentReminderItem.Id = 41
        Me.changeAppointmentReminderItem.Name = StringDecoder.Decode(183394846)
        '
        'repositoryItemDuration1
        '
        Me.repositoryItemDuration1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.repositoryItemDuration1.AutoHeight = False
        Me.repositoryItemDuration1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemDuration1.DisabledStateText = Nothing
        Me.repositoryItemDuration1.Name = StringDecoder.Decode(183397110)
        Me.repositoryItemDuration1.ShowEmptyItem = True
        Me.repositoryItemDuration1.ValidateOnEnterKey = True
        '
        'barButtonItem25
        '
        Me.barButtonItem25.Caption = StringDecoder.Decode(183282739)
        Me.barButtonItem25.Id = 42
        Me.barButtonItem25.ImageOptions.Image = CType(resources.GetObject(StringDecoder.Decode(183424925)), System.Drawing.Image)
        Me.barButtonItem25.ImageOptions.LargeImage = CType(resources.GetObject(StringDecoder.Decode(183424975)), System.Drawing.Image)
        Me.barButtonItem25.Name = StringDecoder.Decode(183424002)
        '
        'barButtonItem26
        '
        Me.barButtonItem26.Caption = StringDecoder.Decode(183424025)
        Me.barButtonItem26.Id = 43
        Me.barButtonItem26.ImageOptions.Image = CType(resources.GetObject(StringDecoder.Decode(183424115)), System.Drawing.Image)
        Me.barButtonItem26.ImageOptions.LargeImage = CType(resources.GetObject(StringDecoder.Decode(183424164)), System.Drawing.Image)
        Me.barButtonItem26.Name = StringDecoder.Decode(183424226)
        '
        'barButtonItem27
        '
        Me.barButtonItem27.Caption = StringDecoder.Decode(183424192)
        Me.barButtonItem27.Id = 44
        Me.barButtonItem27.ImageOptions.Image = CType(resources.GetObject(StringDecoder.Decode(183424218)), System.Drawing.Image)
        Me.barButtonItem27.ImageOptions.LargeImage = CType(resources.GetObject(StringDecoder.Decode(183424264)), System.Drawing.Image)
        Me.barButtonItem27.Name = StringDecoder.Decode(183424323)
        '
        'barButtonItem28
        '
        Me.barButtonItem28.Caption = StringDecoder.Decode(183424418)
        Me.barButtonItem28.Id = 45
        Me.barButtonItem28.ImageOptions.Image = CType(resources.GetObject(StringDecoder.Decode(183424437)), System.Drawing.Image)
        Me.barButtonItem28.ImageOptions.LargeImage = CType(resources.GetObject(StringDecoder.Decode(183424495)), System.Drawing.Image)
        Me.barButtonItem28.Name = StringDecoder.Decode(183421482)
        Me.barButtonItem28.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.barButtonItem28.VisibleInSearchMenu = False
        '
        'contextRibbonPage
        '
        Me.contextRibbonPage.Control = Me.schedulerControl
        Me.contextRibbonPage.Name = StringDecoder.Decode(183394674)
        Me.contextRibbonPage.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.appointmentRibbonPage})
        Me.contextRibbonPage.Visible = False
        '
        'appointmentRibbonPage
        '
        Me.appointmentRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.actionsRibbonPageGroup1, Me.optionsRibbonPageGroup1})
        Me.appointmentRibbonPage.Name = StringDecoder.Decode(183394615)
        Me.appointmentRibbonPage.Visible = False
        '
        'actionsRibbonPageGroup1
        '
        Me.actionsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.actionsRibbonPageGroup1.ItemLinks.Add(Me.editAppointmentQueryItem)
        Me.actionsRibbonPageGroup1.ItemLinks.Add(Me.deleteAppointmentsItem)
        Me.actionsRibbonPageGroup1.ItemLinks.Add(Me.splitAppointmentItem)
        Me.actionsRibbonPageGroup1.Name = StringDecoder.Decode(183394517)
        '
        'optionsRibbonPageGroup1
        '
        Me.optionsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.optionsRibbonPageGroup1.ItemLinks.Add(Me.changeAppointmentStatusItem)
        Me.optionsRibbonPageGroup1.ItemLinks.Add(Me.changeAppointmentLabelItem)
        Me.optionsRibbonPageGroup1.ItemLinks.Add(Me.toggleRecurrenceItem)
        Me.optionsRibbonPageGroup1.ItemLinks.Add(Me.changeAppointmentReminderItem)
        Me.optionsRibbonPageGroup1.Name = StringDecoder.Decode(183394576)
        '
        'fileRibbonPage
        '
        Me.fileRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.commonRibbonPageGroup, Me.printRibbonPageGroup})
        Me.fileRibbonPage.Name = StringDecoder.Decode(183421449)
        '
        'commonRibbonPageGroup
        '
        Me.commonRibbonPageGroup.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.commonRibbonPageGroup.ItemLinks.Add(Me.openScheduleItem)
        Me.commonRibbonPageGroup.ItemLinks.Add(Me.saveScheduleItem)
        Me.commonRibbonPageGroup.Name = StringDecoder.Decode(183421539)
        '
        'printRibbonPageGroup
        '
        Me.printRibbonPageGroup.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.printRibbonPageGroup.ItemLinks.Add(Me.printPreviewItem)
        Me.printRibbonPageGroup.ItemLinks.Add(Me.printItem)
        Me.printRibbonPageGroup.ItemLinks.Add(Me.printPageSetupItem)
        Me.printRibbonPageGroup.Name = StringDecoder.Decode(183421564)
        '
        'homeRibbonPage
        '
        Me.homeRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.navigatorRibbonPageGroup, Me.groupByRibbonPageGroup, Me.changeFeedColorsItem})
        Me.homeRibbonPage.Name = StringDecoder.Decode(183395305)
        '
        'navigatorRibbonPageGroup
        '
        Me.navigatorRibbonPageGroup.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.navigatorRibbonPageGroup.ItemLinks.Add(Me.navigateViewBackwardItem)
        Me.navigatorRibbonPageGroup.ItemLinks.Add(Me.navigateViewForwardItem)
        Me.navigatorRibbonPageGroup.ItemLinks.Add(Me.gotoTodayItem)
        Me.navigatorRibbonPageGroup.ItemLinks.Add(Me.viewZoomInItem)
        Me.navigatorRibbonPageGroup.ItemLinks.Add(Me.viewZoomOutItem)
        Me.navigatorRibbonPageGroup.Name = StringDecoder.Decode(183395267)
        '
        'groupByRibbonPageGroup
        '
        Me.groupByRibbonPageGroup.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.groupByRibbonPageGroup.ItemLinks.Add(Me.groupByNoneItem)
        Me.groupByRibbonPageGroup.ItemLinks.Add(Me.groupByDateItem)
        Me.groupByRibbonPageGroup.ItemLinks.Add(Me.groupByResourceItem)
        Me.groupByRibbonPageGroup.Name = StringDecoder.Decode(183394339)
        '
        'changeFeedColorsItem
        '
        Me.changeFeedColorsItem.ItemLinks.Add(Me.barButtonItem27)
        Me.changeFeedColorsItem.Name = StringDecoder.Decode(183263850)
        Me.changeFeedColorsItem.Text = StringDecoder.Decode(183421528)
        '
        'viewRibbonPage
        '
        Me.viewRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.activeViewRibbonPageGroup, Me.timeScaleRibbonPageGroup, Me.layoutRibbonPageGroup})
        Me.viewRibbonPage.Name = StringDecoder.Decode(183394438)
        '
        'activeViewRibbonPageGroup
        '
        Me.activeViewRibbonPageGroup.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.activeViewRibbonPageGroup.ItemLinks.Add(Me.switchToDayViewItem)
        Me.activeViewRibbonPageGroup.ItemLinks.Add(Me.switchToWorkWeekViewItem)
        Me.activeViewRibbonPageGroup.ItemLinks.Add(Me.switchToWeekViewItem)
        Me.activeViewRibbonPageGroup.ItemLinks.Add(Me.switchToFullWeekViewItem)
        Me.activeViewRibbonPageGroup.ItemLinks.Add(Me.switchToMonthViewItem)
        Me.activeViewRibbonPageGroup.ItemLinks.Add(Me.switchToTimelineViewItem)
        Me.activeViewRibbonPageGroup.ItemLinks.Add(Me.switchToGanttViewItem)
        Me.activeViewRibbonPageGroup.ItemLinks.Add(Me.switchToAgendaViewItem)
        Me.activeViewRibbonPageGroup.Name = StringDecoder.Decode(183394465)
        '
        'timeScaleRibbonPageGroup
        '
        Me.timeScaleRibbonPageGroup.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.timeScaleRibbonPageGroup.ItemLinks.Add(Me.switchTimeScalesItem)
        Me.timeScaleRibbonPageGroup.ItemLinks.Add(Me.changeScaleWidthItem)
        Me.timeScaleRibbonPageGroup.ItemLinks.Add(Me.switchTimeScalesCaptionItem1)
        Me.timeScaleRibbonPageGroup.Name = StringDecoder.Decode(183394456)
        '
        'layoutRibbonPageGroup
        '
        Me.layoutRibbonPageGroup.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.layoutRibbonPageGroup.ItemLinks.Add(Me.switchCompressWeekendItem)
        Me.layoutRibbonPageGroup.ItemLinks.Add(Me.switchShowWorkTimeOnlyItem)
        Me.layoutRibbonPageGroup.ItemLinks.Add(Me.switchCellsAutoHeightItem)
        Me.layoutRibbonPageGroup.ItemLinks.Add(Me.changeSnapToCellsUIItem)
        Me.layoutRibbonPageGroup.ItemLinks.Add(Me.barButtonItem28)
        Me.layoutRibbonPageGroup.Name = StringDecoder.Decode(183394552)
        '
        'dateNavigator
        '
        Me.dateNavigator.CalendarAppearance.DayCellSpecial.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.dateNavigator.CalendarAppearance.DayCellSpecial.Options.UseFont = True
        Me.dateNavigator.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateNavigator.DateTime = New Date(2021, 1, 14, 0, 0, 0, 0)
        Me.dateNavigator.EditValue = New Date(2021, 1, 14, 0, 0, 0, 0)
        Me.dateNavigator.FirstDayOfWeek = System.DayOfWeek.Sunday
        Me.dateNavigator.Location = New System.Drawing.Point(782, 2)
        Me.dateNavigator.Name = StringDecoder.Decode(183396995)
        Me.dateNavigator.SchedulerControl = Me.schedulerControl
        Me.dateNavigator.Size = New System.Drawing.Size(194, 478)
        Me.dateNavigator.StyleController = Me.layoutControl
        Me.dateNavigator.TabIndex = 1
        '
        'layoutControl
        '
        Me.layoutControl.Controls.Add(Me.dateNavigator)
        Me.layoutControl.Controls.Add(Me.schedulerControl)
        Me.layoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutControl.Location = New System.Drawing.Point(0, 150)
        Me.layoutControl.Name = StringDecoder.Decode(183253653)
        Me.layoutControl.Root = Me.Root
        Me.layoutControl.Size = New System.Drawing.Size(978, 482)
        Me.layoutControl.TabIndex = 2
        Me.layoutControl.Text = StringDecoder.Decode(183253653)
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutControlItem1, Me.layoutControlItem2, Me.splitterItem1})
        Me.Root.Name = StringDecoder.Decode(183254286)
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root.Size = New System.Drawing.Size(978, 482)
        Me.Root.TextVisible = False
        '
        'layoutControlItem1
        '
        Me.layoutControlItem1.Control = Me.schedulerControl
        Me.layoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.layoutControlItem1.Name = StringDecoder.Decode(183254387)
        Me.layoutControlItem1.Size = New System.Drawing.Size(770, 482)
        Me.layoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem1.TextVisible = False
        '
        'layoutControlItem2
        '
        Me.layoutControlItem2.Control = Me.dateNavigator
        Me.layoutControlItem2.Location = New System.Drawing.Point(780, 0)
        Me.layoutControlItem2.MaxSize = New System.Drawing.Size(198, 0)
        Me.layoutControlItem2.MinSize = New System.Drawing.Size(198, 249)
        Me.layoutControlItem2.Name = StringDecoder.Decode(183250493)
        Me.layoutControlItem2.Size = New System.Drawing.Size(198, 482)
        Me.layoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem2.TextVisible = False
        '
        'splitterItem1
        '
        Me.splitterItem1.AllowHotTrack = True
        Me.splitterItem1.Inverted = True
        Me.splitterItem1.IsCollapsible = DevExpress.Utils.DefaultBoolean.[True]
        Me.splitterItem1.Location = New System.Drawing.Point(770, 0)
        Me.splitterItem1.Name = StringDecoder.Decode(183421604)
        Me.splitterItem1.Size = New System.Drawing.Size(10, 482)
        '
        'dockManager
        '
        Me.dockManager.Form = Me
        Me.dockManager.TopZIndexControls.AddRange(New String() {StringDecoder.Decode(183394749), StringDecoder.Decode(183394794), StringDecoder.Decode(183395842), StringDecoder.Decode(183395943), StringDecoder.Decode(183394777), StringDecoder.Decode(183395918), StringDecoder.Decode(183396031), StringDecoder.Decode(183396078), StringDecoder.Decode(183396135), StringDecoder.Decode(183396116), StringDecoder.Decode(183429374), StringDecoder.Decode(183429379)})
        '
        'schedulerBarController1
        '
        Me.schedulerBarController1.BarItems.Add(Me.openScheduleItem)
        Me.schedulerBarController1.BarItems.Add(Me.saveScheduleItem)
        Me.schedulerBarController1.BarItems.Add(Me.printPreviewItem)
        Me.schedulerBarController1.BarItems.Add(Me.printItem)
        Me.schedulerBarController1.BarItems.Add(Me.printPageSetupItem)
        Me.schedulerBarController1.BarItems.Add(Me.newAppointmentItem)
        Me.schedulerBarController1.BarItems.Add(Me.newRecurringAppointmentItem)
        Me.schedulerBarController1.BarItems.Add(Me.navigateViewBackwardItem)
        Me.schedulerBarController1.BarItems.Add(Me.navigateViewForwardItem)
        Me.schedulerBarController1.BarItems.Add(Me.gotoTodayItem)
        Me.schedulerBarController1.BarItems.Add(Me.viewZoomInItem)
        Me.schedulerBarController1.BarItems.Add(Me.viewZoomOutItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchToDayViewItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchToWorkWeekViewItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchToWeekViewItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchToFullWeekViewItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchToMonthViewItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchToTimelineViewItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchToGanttViewItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchToAgendaViewItem)
        Me.schedulerBarController1.BarItems.Add(Me.groupByNoneItem)
        Me.schedulerBarController1.BarItems.Add(Me.groupByDateItem)
        Me.schedulerBarController1.BarItems.Add(Me.groupByResourceItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchTimeScalesItem)
        Me.schedulerBarController1.BarItems.Add(Me.changeScaleWidthItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchTimeScalesCaptionItem1)
        Me.schedulerBarController1.BarItems.Add(Me.switchCompressWeekendItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchShowWorkTimeOnlyItem)
        Me.schedulerBarController1.BarItems.Add(Me.switchCellsAutoHeightItem)
        Me.schedulerBarController1.BarItems.Add(Me.changeSnapToCellsUIItem)
        Me.schedulerBarController1.BarItems.Add(Me.editOccurrenceUICommandItem)
        Me.schedulerBarController1.BarItems.Add(Me.editSeriesUICommandItem)
        Me.schedulerBarController1.BarItems.Add(Me.editAppointmentQueryItem)
        Me.schedulerBarController1.BarItems.Add(Me.deleteOccurrenceItem)
        Me.schedulerBarController1.BarItems.Add(Me.deleteSeriesItem)
        Me.schedulerBarController1.BarItems.Add(Me.deleteAppointmentsItem)
        Me.schedulerBarController1.BarItems.Add(Me.splitAppointmentItem)
        Me.schedulerBarController1.BarItems.Add(Me.changeAppointmentStatusItem)
        Me.schedulerBarController1.BarItems.Add(Me.changeAppointmentLabelItem)
        Me.schedulerBarController1.BarItems.Add(Me.toggleRecurrenceItem)
        Me.schedulerBarController1.BarItems.Add(Me.changeAppointmentReminderItem)
        Me.schedulerBarController1.Control = Me.schedulerControl
        '
        'scheduleTimer
        '
        Me.scheduleTimer.Interval = 200
        '
        'CTRL_ScheduleViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.layoutControl)
        Me.Controls.Add(Me.ribbonControl)
        Me.Name = StringDecoder.Decode(183421624)
        Me.Size = New System.Drawing.Size(978, 632)
        CType(Me.schedulerControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schedulerDataStorage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repositorySpinEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repositoryItemDuration1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateNavigator.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layoutControl.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.splitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dockManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schedulerBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents components As System.ComponentModel.Container
    Friend WithEvents schedulerControl As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents schedulerDataStorage1 As DevExpress.XtraScheduler.SchedulerDataStorage
    Friend WithEvents ribbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents openScheduleItem As DevExpress.XtraScheduler.UI.OpenScheduleItem
    Friend WithEvents saveScheduleItem As DevExpress.XtraScheduler.UI.SaveScheduleItem
    Friend WithEvents printPreviewItem As DevExpress.XtraScheduler.UI.PrintPreviewItem
    Friend WithEvents printItem As DevExpress.XtraScheduler.UI.PrintItem
    Friend WithEvents printPageSetupItem As DevExpress.XtraScheduler.UI.PrintPageSetupItem
    Friend WithEvents newAppointmentItem As DevExpress.XtraScheduler.UI.NewAppointmentItem
    Friend WithEvents newRecurringAppointmentItem As DevExpress.XtraScheduler.UI.NewRecurringAppointmentItem
    Friend WithEvents navigateViewBackwardItem As DevExpress.XtraScheduler.UI.NavigateViewBackwardItem
    Friend WithEvents navigateViewForwardItem As DevExpress.XtraScheduler.UI.NavigateViewForwardItem
    Friend WithEvents gotoTodayItem As DevExpress.XtraScheduler.UI.GotoTodayItem
    Friend WithEvents viewZoomInItem As DevExpress.XtraScheduler.UI.ViewZoomInItem
    Friend WithEvents viewZoomOutItem As DevExpress.XtraScheduler.UI.ViewZoomOutItem
    Friend WithEvents switchToDayViewItem As DevExpress.XtraScheduler.UI.SwitchToDayViewItem
    Friend WithEvents switchToWorkWeekViewItem As DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem
    Friend WithEvents switchToWeekViewItem As DevExpress.XtraScheduler.UI.SwitchToWeekViewItem
    Friend WithEvents switchToFullWeekViewItem As DevExpress.XtraScheduler.UI.SwitchToFullWeekViewItem
    Friend WithEvents switchToMonthViewItem As DevExpress.XtraScheduler.UI.SwitchToMonthViewItem
    Friend WithEvents switchToTimelineViewItem As DevExpress.XtraScheduler.UI.SwitchToTimelineViewItem
    Friend WithEvents switchToGanttViewItem As DevExpress.XtraScheduler.UI.SwitchToGanttViewItem
    Friend WithEvents switchToAgendaViewItem As DevExpress.XtraScheduler.UI.SwitchToAgendaViewItem
    Friend WithEvents groupByNoneItem As DevExpress.XtraScheduler.UI.GroupByNoneItem
    Friend WithEvents groupByDateItem As DevExpress.XtraScheduler.UI.GroupByDateItem
    Friend WithEvents groupByResourceItem As DevExpress.XtraScheduler.UI.GroupByResourceItem
    Friend WithEvents switchTimeScalesItem As DevExpress.XtraScheduler.UI.SwitchTimeScalesItem
    Friend WithEvents changeScaleWidthItem As DevExpress.XtraScheduler.UI.ChangeScaleWidthItem
    Friend WithEvents repositorySpinEdit As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents switchTimeScalesCaptionItem1 As DevExpress.XtraScheduler.UI.SwitchTimeScalesCaptionItem
    Friend WithEvents repositoryItemDuration1 As DevExpress.XtraScheduler.UI.RepositoryItemDuration
    Friend WithEvents barButtonItem25 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barButtonItem26 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barButtonItem27 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barButtonItem28 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents contextRibbonPage As DevExpress.XtraScheduler.UI.CalendarToolsRibbonPageCategory
    Friend WithEvents actionsRibbonPageGroup1 As DevExpress.XtraScheduler.UI.ActionsRibbonPageGroup
    Friend WithEvents optionsRibbonPageGroup1 As DevExpress.XtraScheduler.UI.OptionsRibbonPageGroup
    Friend WithEvents changeFeedColorsItem As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents dateNavigator As DevExpress.XtraScheduler.DateNavigator
    Friend WithEvents layoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents splitterItem1 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents dockManager As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents schedulerBarController1 As DevExpress.XtraScheduler.UI.SchedulerBarController
    Friend WithEvents scheduleTimer As System.Windows.Forms.Timer
End Class
End Namespace
