' Sets up a scheduler window that shows one user's appointments across one or more calendars. The
' load handler first builds the appointment statuses and labels, then applies the user's display
' settings to every view. It then checks a default calendar, fills the user picker from the
' checked calendars' configuration, and finally binds that user's appointments to the scheduler
' storage. The steps share state through form fields: _ActivityTable links activity descriptions
' to label ids, ScheduleConfigurationList backs both the resources and each config lookup, and
' BE_User.EditValue picks whose appointments load, so the call order in the load handler matters.
' Each helper rethrows errors with a "Detalle del error" prefix, and the load handler shows them
' in a message box.
Imports System.Data.SqlClient

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.Schedule.Classes
Imports System.Linq
Imports LORVAVEX.MINETRA.WinForms.DORVOVIK
Imports DevExpress.XtraScheduler.UI
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataAccess

Namespace Schedule.Forms


Partial Public Class xSCC130011
    Inherits eBookGeneralRibbonForm

#Region " Private Variables "
    Private ResourceSwitch As DevExpress.XtraScheduler.UI.SwitchToMonthViewItem
    Private BLL_ScheduleAppointment As CLS_ScheduleAppointment
    Private VO_ScheduleUserConfigurationInfo As CLS_ScheduleUserConfigurationInfo
    Private ClassSchedule As CLS_Schedule
    ''' <summary>
    ''' Activity types plus an added "Control" column holding the id of the scheduler label built
    ''' for each row; LoadAppointmentDataGridView reads it to map appointment labels to ids.
    ''' </summary>
    Private _ActivityTable As DataTable
    Private _UserTable As DataTable
    ''' <summary>
    ''' Appointment rows bound as the scheduler storage's data source, with an extra "Type" column
    ''' filled per row.
    ''' </summary>
    Private _AppointmentTable As DataTable
#End Region

#Region " Friend Methods "
    ''' <summary>
    ''' Rebuilds the user picker from the first checked calendar's configuration, then reselects the
    ''' user that was picked before, or the current UserId when none was; a Nothing or empty list
    ''' leaves the picker untouched.
    ''' </summary>
    Private Sub LoadConfigurationList()
        Try
            SetProgramMessage("Cargando configuraciones del Calendario")
            Dim LST_ScheduleConfigInfo As List(Of CLS_ScheduleConfigInfo)
            LST_ScheduleConfigInfo = LoadScheduleConfigurationList()
            If LST_ScheduleConfigInfo Is Nothing Then Exit Sub
            If LST_ScheduleConfigInfo.Count > 0 Then
                ' The predicate accepts every element, so on this non-empty list FindIndex returns
                ' 0 and the first checked configuration is used.
                Dim Index As Int32 = LST_ScheduleConfigInfo.FindIndex(Function(x) True)
                If Index < 0 Then Index = 0
                Dim aUserId As Int32 = 0

                aUserId = UserId
                If Me.BE_User.EditValue IsNot Nothing Then aUserId = CType(Me.BE_User.EditValue, UserTreeInfo).Id
                _UserTable = ClassSchedule.LoadUserCombo(UserId, ComboUsers, LST_ScheduleConfigInfo(Index))
                ' If no item's Id matches, EditValue keeps whatever it held before the combo was
                ' reloaded.
                For Each Item As UserTreeInfo In ComboUsers.Items
                    If Item.Id = aUserId Then
                        Me.BE_User.EditValue = Item
                        Exit For
                    End If
                Next

            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Detalle del error : {0}", ex.Message))
        Finally
            ' Runs on success and on failure, so the status text never stays stuck on the loading
            ' message.
            SetProgramMessage(String.Empty)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the storage's labels with one label per activity type row and writes each new
    ''' label's Id back into that row's "Control" column. For example, a row described "Visita" that
    ''' receives label id 3 gets Control = 3, and any appointment labelled "Visita" is later typed
    ''' 3.
    ''' </summary>
    Private Sub ConfigLabelsComboBox()
        Try
            Me.ScheduleDataStorage.Appointments.Labels.Clear()
            Dim UtyScheduleActivityTypes As New CLS_ScheduleActivityTypes()
            Dim BLL_ScheduleActivityTypes As CLS_ScheduleActivityTypes = UtyScheduleActivityTypes
            _ActivityTable = BLL_ScheduleActivityTypes.GetSimpleHelpTable()
            ' The help table may not carry the column, so it is added before rows are written to
            ' it.
            If Not _ActivityTable.Columns.Contains("Control") Then _ActivityTable.Columns.Add("Control", GetType(System.Int32))
            Dim t As New AppointmentLabelCollection()
            For Each itmRow As DataRow In _ActivityTable.Rows
                Dim itmLabel As AppointmentLabel = t.CreateNewLabel(CStr(itmRow("Description")))
                itmLabel.MenuCaption = CStr(itmRow("Description"))
                itmRow("Control") = itmLabel.Id
                t.Add(itmLabel)
            Next

            Me.ScheduleDataStorage.Appointments.Labels.AddRange(t)
        Catch ex As Exception
            Throw New Exception(String.Format("Detalle del error : {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Builds the custom statuses with brushes taken from the user configuration, so
    ''' VO_ScheduleUserConfigurationInfo must be loaded before this runs. "Disponible" is created
    ''' first and removed before AddRange, so the storage ends with the four remaining statuses.
    ''' </summary>
    Private Sub ConfigStatusComboBox()
        Try
            Me.ScheduleDataStorage.Appointments.Statuses.Clear()
            Dim s As New AppointmentStatusCollection()
            Dim Statuses As AppointmentStatus
            Dim aStatuses As AppointmentStatus

            aStatuses = s.CreateNewStatus("Disponible")
            aStatuses.Type = AppointmentStatusType.Custom
            aStatuses.MenuCaption = "Disponible"
            aStatuses.Brush = New SolidBrush(Color.LightGray)
            s.Add(aStatuses)

            Statuses = s.CreateNewStatus("Por asignar")
            Statuses.Type = AppointmentStatusType.Custom
            Statuses.MenuCaption = "Por asignar"
            Statuses.Brush = New SolidBrush(VO_ScheduleUserConfigurationInfo.DurationColor)
            s.Add(Statuses)

            Statuses = s.CreateNewStatus("En ejecución")
            Statuses.Type = AppointmentStatusType.Custom
            Statuses.MenuCaption = "En ejecución"
            Statuses.Brush = New SolidBrush(VO_ScheduleUserConfigurationInfo.DurationInProcessColor)
            s.Add(Statuses)

            Statuses = s.CreateNewStatus("Finalizado")
            Statuses.Type = AppointmentStatusType.Custom
            Statuses.MenuCaption = "Finalizado"
            Statuses.Brush = New SolidBrush(VO_ScheduleUserConfigurationInfo.DurationFinishedColor)
            s.Add(Statuses)

            Statuses = s.CreateNewStatus("Cancelado")
            Statuses.Type = AppointmentStatusType.Custom
            Statuses.MenuCaption = "Cancelado"
            Statuses.Brush = New SolidBrush(VO_ScheduleUserConfigurationInfo.DurationCancelledColor)
            s.Add(Statuses)

            s.Remove(aStatuses)

            Me.ScheduleDataStorage.Appointments.Statuses.AddRange(s)
        Catch ex As Exception
            Throw New Exception(String.Format("Detalle del error : {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' BE_User.EditValue must already hold a UserTreeInfo; LoadConfigurationList sets it, and the
    ''' appointments are fetched for that user's trimmed login and the currently checked calendars.
    ''' </summary>
    Private Sub LoadAppointmentDataGridView()
        Try : SetProgramMessage("Cargando Actividades")
            Dim xUser As UserTreeInfo
            xUser = Me.BE_User.EditValue
            _AppointmentTable = BLL_ScheduleAppointment.GetAppointments(xUser.Login.Trim(), LoadScheduleConfigurationList)
            ' A Nothing result leaves the storage's previous data source in place.
            If _AppointmentTable Is Nothing Then Return

            Dim FieldType As String = "Type"
            If Not _AppointmentTable.Columns.Contains(FieldType) Then _AppointmentTable.Columns.Add(FieldType, GetType(System.Int32))


            ' Each row starts as eStatus.Available and is switched to the label id whose activity
            ' Description equals the row's Label text. Single quotes are doubled for
            ' DataTable.Select, so "O'Neil" becomes the filter Description='O''Neil'. A row whose
            ' label matches no activity keeps Available.
            For Each row As DataRow In _AppointmentTable.Rows
                row(FieldType) = CLS_ScheduleAppointmentInfo.eStatus.Available
                Dim r = _ActivityTable.Select(String.Format("Description='{0}'", row("Label").ToString().Replace("'", "''")))
                If Not (r Is Nothing OrElse r.Length = 0) Then
                    row(FieldType) = r(0)("Control")
                End If
            Next
            ' Binding here is the last step, after Type is filled, so the storage sees complete
            ' rows.
            Me.ScheduleDataStorage.Appointments.DataSource = _AppointmentTable
        Catch ex As Exception
            Throw New Exception(String.Format("Detalle del error : {0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
        End Try
    End Sub
    ''' <summary>
    ''' Leaves exactly one calendar checked: the first whose configuration Code equals the default
    ''' agenda code, or the first item when none matches; with no items, nothing is checked.
    ''' </summary>
    Private Sub UnCheckCalendarsCheckedListBoxControl()
        Try
            Me.CalendarsCheckedListBoxControl.UnCheckAll()
            Dim CheckedIndex As Integer = 0
            For Index As Integer = 0 To Me.CalendarsCheckedListBoxControl.Items.Count - 1
                Dim Resource As ResourceCheckedListBoxItem = Me.CalendarsCheckedListBoxControl.GetItemValue(Index)
                If LoadScheduleConfiguration(CInt(Resource.Resource.Id)).Code = CLS_ScheduleConfigBAL.m_DefaultAgendaCode Then
                    CheckedIndex = Index
                    Exit For
                End If
            Next
            ' CheckedIndex defaults to 0, which is why the first item is checked when no default
            ' agenda is found.
            If Me.CalendarsCheckedListBoxControl.Items.Count > 0 Then Me.CalendarsCheckedListBoxControl.SetItemChecked(CheckedIndex, True)
        Catch ex As Exception
            Throw New Exception(String.Format("Detalle del error : {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first configuration whose UserResourceId equals the resource id, or Nothing when
    ''' none does; resources are mapped on UserResourceId in the load handler, so their ids match
    ''' this field.
    ''' </summary>
    Private Function LoadScheduleConfiguration(ByVal ResourceId As Int32) As CLS_ScheduleConfigInfo
        Try

            Dim LST_ScheduleConfiguration As CLS_ScheduleConfigInfo
            LST_ScheduleConfiguration = ScheduleConfigurationList.Find(Function(Config) Config.UserResourceId = ResourceId)
            Return LST_ScheduleConfiguration
        Catch ex As Exception
            Throw New Exception(String.Format("Detalle del error : {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Collects the configurations of the checked calendars in checked-item order, skipping any
    ''' without a configuration; with nothing checked it returns an empty list, not Nothing.
    ''' </summary>
    Private Function LoadScheduleConfigurationList() As List(Of CLS_ScheduleConfigInfo)
        Try
            Dim LST_ScheduleConfigInfo As New List(Of CLS_ScheduleConfigInfo)
            For Each ICheck As CheckedListBoxItem In Me.CalendarsCheckedListBoxControl.CheckedItems
                Dim ResourceItem As ResourceCheckedListBoxItem = ICheck.Value
                Dim aScheduleConfig = LoadScheduleConfiguration(CInt(ResourceItem.Resource.Id))
                If aScheduleConfig Is Nothing Then Continue For
                LST_ScheduleConfigInfo.Add(aScheduleConfig)
            Next
            Return LST_ScheduleConfigInfo
        Catch ex As Exception
            Throw New Exception(String.Format("Detalle del error : {0}", ex.Message))
        End Try
    End Function
#End Region

#Region " Private Methods "
    ' The window's loading: the user's schedule settings, the user list's builder and the appointments' book from the
    ' business layer; the calendars (every configured one where the opener hands none, as 006's agenda option) as the
    ' scheduler's resources; then the loading code above, the appointments last.
    Private Sub xSCC130011_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            VO_ScheduleUserConfigurationInfo = CLS_ScheduleUserBookConfigurationBAL.GetEntityObject()
            ClassSchedule = New CLS_Schedule
            BLL_ScheduleAppointment = New CLS_ScheduleAppointment
            ' The list is fetched with an empty filter object only when it was not already
            ' supplied.
            If ScheduleConfigurationList Is Nothing Then ScheduleConfigurationList = New CLS_ScheduleConfigBAL().FindBy(New CLS_ScheduleConfigInfo)
            ' Mapping the resource id to UserResourceId is what lets a checked resource's Id be
            ' looked up in ScheduleConfigurationList.
            Me.ScheduleDataStorage.Resources.Mappings.Id = "UserResourceId"
            Me.ScheduleDataStorage.Resources.Mappings.Caption = "Name"
            Me.ScheduleDataStorage.Resources.DataSource = ScheduleConfigurationList
            ' Statuses and labels come before the appointments, which reference label ids through
            ' the "Control" column; the calendar check comes before LoadConfigurationList, which
            ' reads the checked items.
            ConfigStatusComboBox()
            ConfigLabelsComboBox()
            LoadConfiguationForm()
            UnCheckCalendarsCheckedListBoxControl()
            LoadConfigurationList()
            LoadAppointmentDataGridView()
        Catch ex As Exception
            ' Any step's failure stops the remaining steps and is shown here, while the form stays
            ' open.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the user's saved settings to the scheduler: start date, grouping, default view, work
    ''' hours, time scale and snapping for each view, calendar check mode and dragging between
    ''' resources.
    ''' </summary>
    Private Sub LoadConfiguationForm()
        Try
            Me.ScheduleControl.Start = Today

            Me.ScheduleControl.GroupType = VO_ScheduleUserConfigurationInfo.GroupType

            'Determina la vista por defecto
            Me.ScheduleControl.ActiveViewType = VO_ScheduleUserConfigurationInfo.ActiveViewType

            Me.ScheduleControl.WeekView.AppointmentDisplayOptions.SnapToCellsMode = VO_ScheduleUserConfigurationInfo.SnapToCells
            Me.ScheduleControl.MonthView.AppointmentDisplayOptions.SnapToCellsMode = VO_ScheduleUserConfigurationInfo.SnapToCells
            Me.ScheduleControl.AgendaView.AppointmentDisplayOptions.SnapToCellsMode = VO_ScheduleUserConfigurationInfo.SnapToCells
            Me.ScheduleControl.DayView.ShowWorkTimeOnly = VO_ScheduleUserConfigurationInfo.WorkTimeOnly
            ' InitialHour and FinalHour are parsed as time-of-day strings, so "08:00" gives 8
            ' hours; a malformed value throws and is rethrown with the error prefix.
            Me.ScheduleControl.DayView.WorkTime.Start = TimeSpan.Parse(VO_ScheduleUserConfigurationInfo.InitialHour)
            Me.ScheduleControl.DayView.WorkTime.End = TimeSpan.Parse(VO_ScheduleUserConfigurationInfo.FinalHour)
            ' Interval is taken as minutes, so 30 yields half-hour rows in the day view.
            Me.ScheduleControl.DayView.TimeScale = TimeSpan.FromMinutes(VO_ScheduleUserConfigurationInfo.Interval)
            Me.ScheduleControl.DayView.AppointmentDisplayOptions.SnapToCellsMode = VO_ScheduleUserConfigurationInfo.SnapToCells

            Me.ScheduleControl.WorkWeekView.ShowWorkTimeOnly = VO_ScheduleUserConfigurationInfo.WorkTimeOnly
            Me.ScheduleControl.WorkWeekView.WorkTime.Start = TimeSpan.Parse(VO_ScheduleUserConfigurationInfo.InitialHour)
            Me.ScheduleControl.WorkWeekView.WorkTime.End = TimeSpan.Parse(VO_ScheduleUserConfigurationInfo.FinalHour)
            Me.ScheduleControl.WorkWeekView.TimeScale = TimeSpan.FromMinutes(VO_ScheduleUserConfigurationInfo.Interval)
            Me.ScheduleControl.WorkWeekView.AppointmentDisplayOptions.SnapToCellsMode = VO_ScheduleUserConfigurationInfo.SnapToCells

            Me.ScheduleControl.FullWeekView.ShowWorkTimeOnly = VO_ScheduleUserConfigurationInfo.WorkTimeOnly
            Me.ScheduleControl.FullWeekView.WorkTime.Start = TimeSpan.Parse(VO_ScheduleUserConfigurationInfo.InitialHour)
            Me.ScheduleControl.FullWeekView.WorkTime.End = TimeSpan.Parse(VO_ScheduleUserConfigurationInfo.FinalHour)
            Me.ScheduleControl.FullWeekView.TimeScale = TimeSpan.FromMinutes(VO_ScheduleUserConfigurationInfo.Interval)
            Me.ScheduleControl.FullWeekView.AppointmentDisplayOptions.SnapToCellsMode = VO_ScheduleUserConfigurationInfo.SnapToCells

            Me.ScheduleControl.TimelineView.WorkTime.Start = TimeSpan.Parse(VO_ScheduleUserConfigurationInfo.InitialHour)
            Me.ScheduleControl.TimelineView.WorkTime.End = TimeSpan.Parse(VO_ScheduleUserConfigurationInfo.FinalHour)
            Me.ScheduleControl.TimelineView.AppointmentDisplayOptions.SnapToCellsMode = VO_ScheduleUserConfigurationInfo.SnapToCells


            ' Multi-schedule users get free multiple checks and a close button on the popup;
            ' others get radio-style single selection.
            If VO_ScheduleUserConfigurationInfo.AllowShowMultiSchedule Then
                Me.CalendarsCheckedListBoxControl.CheckMode = CheckMode.Multiple
                Me.CalendarsCheckedListBoxControl.CheckStyle = CheckStyles.UserDefined
                BE_Calendars.ShowPopupCloseButton = True
            Else
                Me.CalendarsCheckedListBoxControl.CheckMode = CheckMode.Single
                Me.CalendarsCheckedListBoxControl.CheckStyle = CheckStyles.Radio
                BE_Calendars.ShowPopupCloseButton = False
            End If

            'permite o no mover los servicios 
            If VO_ScheduleUserConfigurationInfo.AllowScheduleChange Then
                Me.ScheduleControl.OptionsCustomization.AllowAppointmentDragBetweenResources = UsedAppointmentType.All
            Else
                Me.ScheduleControl.OptionsCustomization.AllowAppointmentDragBetweenResources = UsedAppointmentType.None
            End If

            CalendarLocation = VO_ScheduleUserConfigurationInfo.CalendarLocation

            ' Re-applies the status brushes by matching each status's display name against the
            ' captions used in ConfigStatusComboBox, so renaming a status there also requires
            ' changing it here.
            For Each its As AppointmentStatus In Me.ScheduleDataStorage.Appointments.Statuses
                Dim OptionCode As String = its.DisplayName
                Select Case OptionCode
                    Case "Disponible" : its.Brush = New SolidBrush(Color.LightGray)
                    Case "Por asignar" : its.Brush = New SolidBrush(VO_ScheduleUserConfigurationInfo.DurationColor)
                    Case "En ejecución" : its.Brush = New SolidBrush(VO_ScheduleUserConfigurationInfo.DurationInProcessColor)
                    Case "Finalizado" : its.Brush = New SolidBrush(VO_ScheduleUserConfigurationInfo.DurationFinishedColor)
                    Case "Cancelado" : its.Brush = New SolidBrush(VO_ScheduleUserConfigurationInfo.DurationCancelledColor)
                End Select
            Next
        Catch ex As Exception
            Throw New Exception(String.Format("Detalle del error : {0}", ex.Message))
        End Try
    End Sub


#End Region

End Class
End Namespace
