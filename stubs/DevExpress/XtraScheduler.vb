' Stand-in for DevExpress (DevExpress.XtraScheduler): a scheduler, its storage and date navigator keep what is
' set (appointments, resources, mappings, views) and draw an empty panel; the date navigator is a month calendar.
Namespace DevExpress.XtraScheduler

    Public Enum SchedulerViewType
        Day = 0
        Week = 1
        Month = 2
        Timeline = 3
        WorkWeek = 4
        FullWeek = 5
        Gantt = 6
        Agenda = 7
        Year = 8
    End Enum

    Public Enum UsedAppointmentType
        None = 0
        Recurring = 1
        NonRecurring = 2
        All = 3
        Custom = 4
    End Enum

    Public Enum AppointmentConflictsMode
        Allowed = 0
        Forbidden = 1
        Custom = 2
    End Enum

    Public Enum SchedulerGroupType
        None = 0
        [Date] = 1
        Resource = 2
    End Enum

    Public Enum FieldValueType
        [Object] = 0
        [Integer] = 1
        [String] = 2
        [DateTime] = 3
        [Decimal] = 4
        [Boolean] = 5
    End Enum

    Public Enum DXColorSavingType
        [Default] = 0
        ColorInstance = 1
        OleColor = 2
        ArgbColor = 3
    End Enum

    Public Class AppointmentMappingInfo
        Public Property AllDay As String
        Public Property Description As String
        Public Property [End] As String
        Public Property Label As String
        Public Property Location As String
        Public Property ReminderInfo As String
        Public Property ResourceId As String
        Public Property Start As String
        Public Property Status As String
        Public Property Subject As String
        Public Property Type As String
        Public Property AppointmentId As String
    End Class

    Public Class ResourceMappingInfo
        Public Property Caption As String
        Public Property Color As String
        Public Property Id As String
        Public Property Image As String
        Public Property ParentId As String
    End Class

    Public Class AppointmentCustomFieldMapping
        Public Sub New(name As String, member As String)
            Me.Name = name
            Me.Member = member
        End Sub
        Public Sub New(name As String, member As String, valueType As FieldValueType)
            Me.New(name, member)
            Me.ValueType = valueType
        End Sub
        Public Property Name As String
        Public Property Member As String
        Public Property ValueType As FieldValueType
    End Class

    Public Class CustomFieldMappingCollection
        Inherits List(Of AppointmentCustomFieldMapping)
        Public Overloads Sub AddRange(items As AppointmentCustomFieldMapping())
            MyBase.AddRange(items)
        End Sub
    End Class

    Public Class AppointmentStorage
        ''' <summary>True for an appointment made by CreateAppointment that no source row holds yet.</summary>
        Public Function IsNewAppointment(apt As Appointment) As Boolean
            Return apt IsNot Nothing AndAlso apt.Row Is Nothing
        End Function
        Public Property DataSource As Object
        Public Property DataMember As String
        Public ReadOnly Property Mappings As New AppointmentMappingInfo
        Public ReadOnly Property CustomFieldMappings As New CustomFieldMappingCollection
        Public ReadOnly Property Labels As New ArrayList
        Public ReadOnly Property Statuses As New ArrayList
        Public Property AutoReload As Boolean = True
    End Class

    Public Class ResourceStorage
        Private fDataSource As Object
        ''' <summary>Raised when DataSource is set (the resource lists reload).</summary>
        Public Event DataSourceChanged As EventHandler
        Public Property DataSource As Object
            Get
                Return fDataSource
            End Get
            Set(value As Object)
                fDataSource = value
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property DataMember As String
        Public ReadOnly Property Mappings As New ResourceMappingInfo
        Public ReadOnly Property CustomFieldMappings As New CustomFieldMappingCollection
        Public Property ColorSaving As DXColorSavingType
        ''' <summary>One resource per row of DataSource, its Id and Caption read through Mappings.</summary>
        Public ReadOnly Property Items As List(Of Resource)
            Get
                Dim list As New List(Of Resource)
                If DataSource Is Nothing Then Return list
                For Each row As Object In DevExpress.Data.GetList(DataSource, DataMember)
                    list.Add(New Resource With {.Row = row,
                        .Id = If(String.IsNullOrEmpty(Mappings.Id), Nothing, DevExpress.Data.GetValue(row, Mappings.Id)),
                        .Caption = If(String.IsNullOrEmpty(Mappings.Caption), Nothing, Convert.ToString(DevExpress.Data.GetValue(row, Mappings.Caption)))})
                Next
                Return list
            End Get
        End Property
    End Class

    ''' <summary>Keeps the appointment and resource sources and mappings.</summary>
    Public Class SchedulerStorage
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property Appointments As New AppointmentStorage
        Public ReadOnly Property Resources As New ResourceStorage
        Public Function CreateAppointment(type As AppointmentType) As Appointment
            Return New Appointment(type)
        End Function
        Public ReadOnly Property Labels As New LabelStorage
        Public ReadOnly Property AppointmentDependencies As New AppointmentDependencyStorage
        Public Sub RefreshData()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SchedulerDataStorage
        Inherits SchedulerStorage
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class CalendarAppearance
        Public ReadOnly Property DayCellSpecial As New DevExpress.Utils.AppearanceObject
    End Class

    Public Enum AppointmentStatusType
        Free = 0
        Tentative = 1
        Busy = 2
        OutOfOffice = 3
        WorkingElsewhere = 4
        Custom = 5
    End Enum

    ''' <summary>An appointment label: an id, the name shown and its menu caption.</summary>
    Public Class AppointmentLabel
        Public Property Id As Object
        Public Property DisplayName As String
        Public Property MenuCaption As String
        Public Property Color As Color
    End Class

    Public Class AppointmentLabelCollection
        Inherits List(Of AppointmentLabel)
        ''' <summary>A new label named displayName, with an id no label of this collection holds yet (not yet added).</summary>
        Public Function CreateNewLabel(displayName As String) As AppointmentLabel
            Return New AppointmentLabel With {.Id = NextId(Me.Select(Function(l) l.Id)), .DisplayName = displayName, .MenuCaption = displayName}
        End Function
        Friend Shared Function NextId(ids As IEnumerable(Of Object)) As Integer
            Dim n As Integer = 0
            For Each id As Object In ids
                If TypeOf id Is Integer AndAlso CInt(id) >= n Then n = CInt(id) + 1
            Next
            Return n
        End Function
    End Class

    ''' <summary>An appointment status: an id, the name shown, its menu caption, type and brush.</summary>
    Public Class AppointmentStatus
        Public Property Id As Object
        Public Property DisplayName As String
        Public Property MenuCaption As String
        Public Property Type As AppointmentStatusType = AppointmentStatusType.Custom
        Public Property Brush As Brush
    End Class

    Public Class AppointmentStatusCollection
        Inherits List(Of AppointmentStatus)
        ''' <summary>A new status named displayName, with an id no status of this collection holds yet (not yet added).</summary>
        Public Function CreateNewStatus(displayName As String) As AppointmentStatus
            Return New AppointmentStatus With {.Id = AppointmentLabelCollection.NextId(Me.Select(Function(x) x.Id)), .DisplayName = displayName, .MenuCaption = displayName}
        End Function
    End Class

    Public Class LabelStorage
        Inherits ArrayList
        Public Property ColorSaving As DXColorSavingType
    End Class

    Public Class AppointmentDependencyStorage
        Public Property AutoReload As Boolean = True
        Public Property DataSource As Object
    End Class

    Public Class TimeRuler
        Public Property Caption As String
        Public Property Visible As Boolean = True
    End Class

    Public Class SchedulerOptionsBehavior
        Public Property SelectOnRightClick As Boolean
    End Class

    Public Class SchedulerViewBase
        Public Property DisplayName As String
        Public Property ShortDisplayName As String
        Public Property Enabled As Boolean = True
        Public Property ShowWorkTimeOnly As Boolean
        Public Property ResourcesPerPage As Integer
        Public Property TimeScale As TimeSpan
        Public ReadOnly Property TimeRulers As New List(Of TimeRuler)
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppointmentDisplayOptions As New AppointmentDisplayOptions
    End Class

    Public Class DayView
        Inherits SchedulerViewBase
        Public Property WorkTime As New TimeOfDayInterval
    End Class

    Public Class WorkWeekView
        Inherits DayView
    End Class

    Public Class FullWeekView
        Inherits DayView
    End Class

    Public Class WeekView
        Inherits SchedulerViewBase
    End Class

    Public Class MonthView
        Inherits SchedulerViewBase
    End Class

    Public Class TimelineView
        Inherits SchedulerViewBase
        Public Property WorkTime As New TimeOfDayInterval
    End Class

    Public Class GanttView
        Inherits SchedulerViewBase
    End Class

    Public Class AgendaView
        Inherits SchedulerViewBase
    End Class

    Public Class YearView
        Inherits SchedulerViewBase
    End Class

    Public Class AppointmentDisplayOptions
        Public Property SnapToCellsMode As AppointmentSnapToCellsMode
    End Class

    Public Enum AppointmentSnapToCellsMode
        Auto
        Always
        Never
        Disabled
    End Enum

    Public Class TimeOfDayInterval
        Public Property Start As TimeSpan
        Public Property [End] As TimeSpan = TimeSpan.FromDays(1)
    End Class

    Public Class SchedulerViewRepository
        Public ReadOnly Property DayView As New DayView
        Public ReadOnly Property WorkWeekView As New WorkWeekView
        Public ReadOnly Property FullWeekView As New FullWeekView
        Public ReadOnly Property WeekView As New WeekView
        Public ReadOnly Property MonthView As New MonthView
        Public ReadOnly Property TimelineView As New TimelineView
        Public ReadOnly Property GanttView As New GanttView
        Public ReadOnly Property AgendaView As New AgendaView
        Public ReadOnly Property YearView As New YearView
    End Class

    Public Class SchedulerOptionsView
        Public Property FirstDayOfWeek As Integer
        Public Property ResourceHeaders As Object
    End Class

    Public Class SchedulerOptionsCustomization
        Public Property AllowAppointmentDragBetweenResources As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentConflicts As AppointmentConflictsMode
        Public Property AllowAppointmentDelete As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentEdit As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentResize As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentMultiSelect As Boolean = True
        Public Property AllowInplaceEditor As UsedAppointmentType = UsedAppointmentType.All
    End Class

    ''' <summary>The scheduler control: keeps its storage, views and options; draws an empty panel.</summary>
    Public Class SchedulerControl
        Inherits Control
        Implements ISupportInitialize
        Public Event PopupMenuShowing As EventHandler
        Public Event AllowAppointmentConflicts As EventHandler
        Public Property Storage As SchedulerStorage
        Public Property DataStorage As SchedulerStorage
        Public Property ActiveViewType As SchedulerViewType
        Public Property GroupType As SchedulerGroupType
        Public Property Start As DateTime = DateTime.Today
        Public Property MenuManager As Object
        Public ReadOnly Property Views As New SchedulerViewRepository
        Public ReadOnly Property DayView As DayView
            Get
                Return Views.DayView
            End Get
        End Property
        Public ReadOnly Property WorkWeekView As WorkWeekView
            Get
                Return Views.WorkWeekView
            End Get
        End Property
        Public ReadOnly Property FullWeekView As FullWeekView
            Get
                Return Views.FullWeekView
            End Get
        End Property
        Public ReadOnly Property MonthView As MonthView
            Get
                Return Views.MonthView
            End Get
        End Property
        Public ReadOnly Property WeekView As WeekView
            Get
                Return Views.WeekView
            End Get
        End Property
        Public ReadOnly Property TimelineView As TimelineView
            Get
                Return Views.TimelineView
            End Get
        End Property
        Public ReadOnly Property AgendaView As AgendaView
            Get
                Return Views.AgendaView
            End Get
        End Property
        Public ReadOnly Property OptionsView As New SchedulerOptionsView
        Public ReadOnly Property OptionsCustomization As New SchedulerOptionsCustomization
        Public ReadOnly Property OptionsBehavior As New SchedulerOptionsBehavior
        Public ReadOnly Property ResourceColorSchemas As New List(Of SchedulerColorSchema)
        Public ReadOnly Property SelectedAppointments As New AppointmentBaseCollection
        Public Property SelectedInterval As TimeInterval = New TimeInterval(DateTime.Today, DateTime.Today.AddDays(1))
        Public Property SelectedResource As Resource
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Sub RefreshData()
        End Sub
        Public Sub ShowPrintPreview()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A month calendar bound to a scheduler.</summary>
    Public Class DateNavigator
        Inherits MonthCalendar
        Implements ISupportInitialize
        Public Property SchedulerControl As SchedulerControl
        Public Property HotDate As Object
        Public Property DateTime As DateTime
            Get
                Return SelectionStart
            End Get
            Set(value As DateTime)
                SetDate(value)
            End Set
        End Property
        Public Property CellPadding As Padding
        Public ReadOnly Property CalendarTimeProperties As New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Public ReadOnly Property CalendarAppearance As New CalendarAppearance
        Public Property ShowFooter As Boolean = True
        Public Property ShowHeader As Boolean = True
        Public Property ShowTodayButton As Boolean
            Get
                Return ShowToday
            End Get
            Set(value As Boolean)
                ShowToday = value
            End Set
        End Property
        Public Property StyleController As DevExpress.XtraEditors.IStyleController
        Public Property EditValue As Object
            Get
                Return SelectionStart
            End Get
            Set(value As Object)
                If TypeOf value Is DateTime Then SetDate(DirectCast(value, DateTime))
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

' ---- DevExpress.XtraScheduler.UI: item, page and group classes the callers name (plain bar items, ribbon pages and groups) ----
Namespace DevExpress.XtraScheduler.UI

    Public Class ActionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ActiveViewRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class AppointmentRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class AppointmentRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class CalendarToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class ChangeAppointmentLabelItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeAppointmentReminderItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeAppointmentStatusItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeScaleWidthItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeSnapToCellsUIItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class CommonRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class DeleteAppointmentsItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class DeleteOccurrenceItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteSeriesItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditAppointmentQueryItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class EditOccurrenceUICommandItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditSeriesUICommandItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class GotoTodayItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GroupByDateItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GroupByNoneItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GroupByResourceItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GroupByRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class HomeRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class LayoutRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class NavigateViewBackwardItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class NavigateViewForwardItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class NavigatorRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class NewAppointmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class NewRecurringAppointmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class OpenScheduleItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class OptionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PrintItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PrintPageSetupItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PrintPreviewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PrintRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class SaveScheduleItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SchedulerBarController
        Inherits DevExpress.XtraBars.BarItemsController
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class SplitAppointmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchCellsAutoHeightItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchCompressWeekendItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchShowWorkTimeOnlyItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchTimeScalesCaptionItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchTimeScalesItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToAgendaViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToDayViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToFullWeekViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToGanttViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToMonthViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToTimelineViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToWeekViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SwitchToWorkWeekViewItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TimeScaleRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ToggleRecurrenceItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ViewRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class ViewZoomInItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ViewZoomOutItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

End Namespace
' ---- end DevExpress.XtraScheduler.UI ----

Namespace DevExpress.XtraScheduler.UI

    Public Class RepositoryItemDuration
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Public Property DisabledStateText As String
        Public Property ShowEmptyItem As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraScheduler

    Public Class SchedulerColorSchema
        Public Property Cell As Color
        Public Property CellBorder As Color
        Public Property CellBorderDark As Color
        Public Property CellLight As Color
        Public Property CellLightBorder As Color
        Public Property CellLightBorderDark As Color
    End Class

End Namespace

Namespace DevExpress.XtraScheduler

    Public Enum AppointmentType
        Normal = 0
        Pattern = 1
        Occurrence = 2
        ChangedOccurrence = 3
        DeletedOccurrence = 4
    End Enum

    ''' <summary>An object that may stand for a row of a storage's data source.</summary>
    Public Interface IPersistentObject
        Function GetRow(storage As SchedulerStorage) As Object
    End Interface

    ''' <summary>An appointment: its times, resource and the source row it came from.</summary>
    Public Class Appointment
        Implements IPersistentObject
        Public Sub New(type As AppointmentType)
            Me.Type = type
        End Sub
        Public ReadOnly Property Type As AppointmentType
        Public Property Start As DateTime
        Public Property [End] As DateTime
        Public Property ResourceId As Object
        Public Property Subject As String
        Public Property Description As String
        Friend Property Row As Object
        Public Function GetRow(storage As SchedulerStorage) As Object Implements IPersistentObject.GetRow
            Return Row
        End Function
    End Class

    Public Class Resource
        Implements IPersistentObject
        Public Property Id As Object
        Public Property Caption As String
        Friend Property Row As Object
        Public Function GetRow(storage As SchedulerStorage) As Object Implements IPersistentObject.GetRow
            Return Row
        End Function
    End Class

    Public Class TimeInterval
        Public Sub New(start As DateTime, [end] As DateTime)
            Me.Start = start
            Me.End = [end]
        End Sub
        Public Property Start As DateTime
        Public Property [End] As DateTime
    End Class

    Public Class AppointmentBaseCollection
        Inherits List(Of Appointment)
    End Class

    Public Interface IAppointmentFlyoutData
        Property ShowLocation As Boolean
        Property ShowReminder As Boolean
        ReadOnly Property Appointment As Appointment
    End Interface

    Public Class AppointmentFlyoutShowingEventArgs
        Inherits EventArgs
        Public Sub New(data As IAppointmentFlyoutData)
            FlyoutData = data
        End Sub
        Public ReadOnly Property FlyoutData As IAppointmentFlyoutData
        Public Property Control As Control
    End Class

    Public Class AppointmentFormEventArgs
        Inherits EventArgs
        Public Sub New(apt As Appointment)
            Appointment = apt
        End Sub
        Public ReadOnly Property Appointment As Appointment
        Public Property Handled As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Calendar

    Public Class DisableCalendarDateEventArgs
        Inherits EventArgs
        Public Sub New([date] As DateTime)
            Me.Date = [date]
        End Sub
        Public ReadOnly Property [Date] As DateTime
        Public Property IsDisabled As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.UI

    ''' <summary>The value of an item of a ResourcesCheckedListBoxControl: the resource it stands for.</summary>
    Public Class ResourceCheckedListBoxItem
        Public Sub New(resource As DevExpress.XtraScheduler.Resource)
            Me.Resource = resource
        End Sub
        Public ReadOnly Property Resource As DevExpress.XtraScheduler.Resource
        Public Overrides Function ToString() As String
            Return Resource.Caption
        End Function
    End Class

    ''' <summary>Lists the resources of its scheduler's storage, one CheckedListBoxItem (value: a ResourceCheckedListBoxItem) each,
    ''' again whenever the storage's resources get a new source.</summary>
    Public Class ResourcesCheckedListBoxControl
        Inherits DevExpress.XtraEditors.CheckedListBoxControl
        Private fScheduler As DevExpress.XtraScheduler.SchedulerControl
        Private fStorage As DevExpress.XtraScheduler.SchedulerStorage
        Public Property CheckMode As DevExpress.XtraEditors.CheckMode
        Public Property CheckStyle As DevExpress.XtraEditors.Controls.CheckStyles
        Public Property SchedulerControl As DevExpress.XtraScheduler.SchedulerControl
            Get
                Return fScheduler
            End Get
            Set(value As DevExpress.XtraScheduler.SchedulerControl)
                fScheduler = value
                LoadResources()
            End Set
        End Property
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            LoadResources()
        End Sub
        Private Sub LoadResources()
            Dim storage As DevExpress.XtraScheduler.SchedulerStorage = Nothing
            If fScheduler IsNot Nothing Then storage = If(fScheduler.DataStorage, fScheduler.Storage)
            If storage Is Nothing Then Return
            If storage IsNot fStorage Then
                fStorage = storage
                AddHandler storage.Resources.DataSourceChanged, Sub() LoadResources()
            End If
            Items.Clear()
            For Each r As DevExpress.XtraScheduler.Resource In storage.Resources.Items
                Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(New ResourceCheckedListBoxItem(r), r.Caption))
            Next
        End Sub
    End Class

End Namespace
