' Part of a scheduler user control that hands appointment actions and filter changes to configured
' process buttons and draws appointment flyouts from an HTML template. Appointment-form requests
' and button clicks go through Click_CustomButton, which picks a data row and passes it to
' CLS_ProcessButtons.PerformProcessButton. The filter handlers build appointment and resource
' filter strings and pass them to FilterAndRefreshData. Click_CustomButton, Click_ConfirmFilter
' and Click_ClearFilter share the _isRefresh flag as a busy guard, and the filter handlers also
' push _RefreshAfter forward using _SchConfig.
Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraEditors.Calendar
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Text
Imports DevExpress.XtraEditors

Namespace eBOOK.Controls
Partial Public Class CTRL_ScheduleViewer
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents SwitchToWorkWeekViewItem1 As DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem

    Private _ScheduleId As Int32
    Public Property ScheduleId() As Int32
        Set(value As Int32)
            _ScheduleId = value
        End Set
        Get
            Return _ScheduleId
        End Get
    End Property

    ''' <summary>
    ''' Together with EndDate, this is the inclusive range of dates left enabled in the calendar by
    ''' _Scheduler_DisableDateCustomize.
    ''' </summary>
    Private _StartDate As Date
    Public Property StartDate() As Date
        Set(value As Date)
            _StartDate = value
        End Set
        Get
            Return _StartDate
        End Get
    End Property

    Private _EndDate As Date
    Public Property EndDate() As Date
        Set(value As Date)
            _EndDate = value
        End Set
        Get
            Return _EndDate
        End Get
    End Property

    Private _OptionKey As String
    Public Property OptionKey() As String
        Set(value As String)
            _OptionKey = value
        End Set
        Get
            Return _OptionKey
        End Get
    End Property

    Private _AptFilter As FilterInfo
    Public Property AptFilter() As FilterInfo
        Set(value As FilterInfo)
            _AptFilter = value
        End Set
        Get
            Return _AptFilter
        End Get
    End Property

    Private _ResFilter As FilterInfo
    Public Property ResFilter() As FilterInfo
        Set(value As FilterInfo)
            _ResFilter = value
        End Set
        Get
            Return _ResFilter
        End Get
    End Property

    Private _SchConfig As CLS_eSchedulesConfig_Info
    ''' <summary>
    ''' Moment after which data is due for a refresh; each applied or cleared filter moves it to the
    ''' current time plus _SchConfig.RefreshDataTime minutes.
    ''' </summary>
    Private _RefreshAfter As DateTime
    Private _CustomButtons As List(Of CLS_ButtonInfo)
    Private _BookInfo As CLS_BookInfo
    Private Template_Field_Collection As CLS_Template_Field_Collection
    ''' <summary>
    ''' Busy guard shared by the click and filter handlers: each runs only while it is True, clears
    ''' it while working and sets it back in Finally. Boolean fields start as False, so those
    ''' handlers do nothing until the flag is first set to True.
    ''' </summary>
    Private _isRefresh As Boolean

    Public Event OnFiltersLoad As EventHandler(Of FiltersEventHandler)
    Public Event OnRefreshElapsedTime As EventHandler(Of RefreshDataTimeEventHandler)

    ''' <summary>
    ''' Replaces the built-in appointment form. A new appointment runs the button whose Id equals
    ''' AddProcessId, with a row built from that appointment. An existing one runs the EditProcessId
    ''' button with no row, so Click_CustomButton resolves the selected appointment itself. If no
    ''' button matches, no action runs.
    ''' </summary>
    Private Sub _DoNotAllowClosingAppointmentForm(sender As Object, e As AppointmentFormEventArgs)
        Try
            If Me._Scheduler.Storage.Appointments.IsNewAppointment(e.Appointment) Then
                Dim _ProcessButton As CLS_ButtonInfo = Me._CustomButtons.Find(Function(t) t.Id = _SchConfig.AddProcessId)
                If _ProcessButton IsNot Nothing Then
                    Me.Click_CustomButton(_ProcessButton, Me.GetDataRowFromAppointment(e.Appointment))
                End If
            Else
                Dim _ProcessButton As CLS_ButtonInfo = Me._CustomButtons.Find(Function(t) t.Id = _SchConfig.EditProcessId)
                If _ProcessButton IsNot Nothing Then
                    Me.Click_CustomButton(_ProcessButton, Nothing)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"No se ha podido ejecutar la acción, Error: [{ex.Message}]", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Set in Finally so the default form stays closed even when the lookup or the process
            ' throws.
            e.Handled = True
        End Try
    End Sub

    Private Sub _Scheduler_DisableDateCustomize(sender As Object, e As DisableCalendarDateEventArgs)
        ' Both bounds are inclusive: a date equal to StartDate or EndDate stays enabled.
        If e.Date < StartDate OrElse e.Date > EndDate Then
            e.IsDisabled = True
        End If
    End Sub

    Private Sub Click_CustomButton(_ButtonInfo As CLS_ButtonInfo)
        Me.Click_CustomButton(_ButtonInfo, Nothing)
    End Sub

    ''' <summary>
    ''' Picks the row to hand to the process. A row passed in is used as is. Otherwise, with nothing
    ''' selected, a new appointment is filled from the selected interval and resource and turned
    ''' into a row. With a selection, the first selected appointment's Id loads a CLS_Book_Document
    ''' and its first dtEnc row is used. Any exception on the way ends in the warning box.
    ''' </summary>
    Private Sub Click_CustomButton(_ButtonInfo As CLS_ButtonInfo, Row As DataRow)

        If Me._isRefresh Then
            ' Closing the guard first keeps a second click from starting another process while
            ' this one runs.
            Me._isRefresh = False : Dim _Document As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
            Try
                Dim _Row As DataRow = Nothing
                If Row Is Nothing Then
                    _Document = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(Me._BookInfo)
                    If _Scheduler.SelectedAppointments.Count <= 0 Then
                        ' This appointment only supplies start, end and resource for the row and
                        ' is not added to the storage here.
                        Dim apt As Appointment = _Scheduler.Storage.CreateAppointment(AppointmentType.Normal)
                        If _Scheduler.SelectedInterval IsNot Nothing Then
                            apt.Start = _Scheduler.SelectedInterval.Start
                            apt.End = _Scheduler.SelectedInterval.End
                        End If
                        If _Scheduler.SelectedResource IsNot Nothing Then
                            apt.ResourceId = CType(_Scheduler.SelectedResource, Resource).Id
                        End If
                        _Row = GetDataRowFromAppointment(apt)
                    Else
                        Dim _DataRow As DataRowView = TryCast(_Scheduler.SelectedAppointments(0).GetRow(_Scheduler.Storage), DataRowView)
                        ' Converted through Int64 because the column may hold a wider integer
                        ' type; a value above Int32.MaxValue overflows in CInt and lands in the
                        ' Catch.
                        Dim Id As Int32 = CInt(Convert.ToInt64(_DataRow("Id")))
                        ' With an Id of zero or less, no document is loaded, but the first dtEnc
                        ' row is still read.
                        If Id > 0 AndAlso _Document IsNot Nothing Then _Document.SetNumDocto(Id)
                        _Row = _Document.dtEnc.Rows(0)
                    End If
                Else
                    _Row = Row
                End If
                ' The template fields are refreshed against the chosen row's table before the
                ' process runs, so the process sees the columns of that row.
                Me.ActualizarTemplateFieldCollection(Me.Template_Field_Collection, _Row.Table)
                CLS_ProcessButtons.PerformProcessButton(_ButtonInfo, _Row)
                If _ButtonInfo.UpdateAfterExecution Then
                    ' The guard is reopened before PerformClick so the refresh click is not
                    ' treated as a busy state; Finally sets it again afterwards.
                    Me._isRefresh = True
                    Me.BTN_Refresh.PerformClick()
                End If
            Catch ex As Exception
                MessageBox.Show($"No se ha podido ejecutar la acción, Error: [{ex.Message}]", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me._isRefresh = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The button's Tag carries the ScheduleFilters. If the Tag is not a ScheduleFilters, both
    ''' filter strings stay empty and FilterAndRefreshData is called with empty strings.
    ''' </summary>
    Private Sub Click_ConfirmFilter(sender As Object, e As ItemClickEventArgs)
        If Me._isRefresh Then
            Me._isRefresh = False
            Try
                Dim _AppointmentsFilter As String = String.Empty
                Dim _ResourcesFilter As String = String.Empty
                Dim _Filters As ScheduleFilters = TryCast(e.Item.Tag, ScheduleFilters)
                If _Filters IsNot Nothing Then

                    If _Filters.AppointmentsFilter IsNot Nothing Then
                        If _Filters.AppointmentsFilter.FilterEditItems IsNot Nothing AndAlso _Filters.AppointmentsFilter.FilterEditItems.Count > 0 Then
                            Dim _MandatoryFilter As SelectFilterBarEditItem = _Filters.AppointmentsFilter.FilterEditItems.Find(Function(x) x.Mandatory)
                            If _MandatoryFilter IsNot Nothing Then
                                MessageBox.Show($"El filtro [{_MandatoryFilter.Description}] es requerido!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' Exit Sub inside Try still runs Finally, so the guard is reopened
                                ' after this message.
                                Exit Sub
                            End If
                        End If
                    End If

                    If _Filters.ResourcesFilter IsNot Nothing Then
                        If _Filters.ResourcesFilter.FilterEditItems IsNot Nothing AndAlso _Filters.ResourcesFilter.FilterEditItems.Count > 0 Then
                            Dim _MandatoryFilter As SelectFilterBarEditItem = _Filters.ResourcesFilter.FilterEditItems.Find(Function(x) x.Mandatory)
                            If _MandatoryFilter IsNot Nothing Then
                                MessageBox.Show($"El filtro [{_MandatoryFilter.Description}] es requerido!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        End If
                    End If

                    _AppointmentsFilter = CreateFilterString(_Filters.AppointmentsFilter)
                    _ResourcesFilter = CreateFilterString(_Filters.ResourcesFilter)

                End If
                ' Example: at 10:00 with RefreshDataTime 5, the next refresh is due at 10:05.
                _RefreshAfter = DateTime.Now.AddMinutes(_SchConfig.RefreshDataTime)
                Call FilterAndRefreshData(_AppointmentsFilter, _ResourcesFilter)
            Catch ex As Exception
                MessageBox.Show($"No se han podido aplicar los filtros, Error: [{ex.Message}]", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me._isRefresh = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs only after the user answers Yes. Each filter edit item is cleared and its filter string
    ''' rebuilt from the cleared items. A filter side with no edit items keeps an empty string.
    ''' </summary>
    Private Sub Click_ClearFilter(sender As Object, e As ItemClickEventArgs)
        If Me._isRefresh Then
            Me._isRefresh = False
            Try
                If MessageBox.Show($"¿Está seguro(a) de quitar los filtros configurados?", "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim _Filters As ScheduleFilters = TryCast(e.Item.Tag, ScheduleFilters)
                    If _Filters IsNot Nothing Then
                        Dim _AppointmentsFilter As String = String.Empty
                        Dim _ResourcesFilter As String = String.Empty
                        If _Filters.AppointmentsFilter IsNot Nothing Then
                            If _Filters.AppointmentsFilter.FilterEditItems IsNot Nothing Then
                                For Each ctrlEdit As SelectFilterBarEditItem In _Filters.AppointmentsFilter.FilterEditItems
                                    ctrlEdit.EditValue = Nothing
                                Next
                                _AppointmentsFilter = Me.CreateFilterString(_Filters.AppointmentsFilter)
                            End If
                        End If
                        If _Filters.ResourcesFilter IsNot Nothing Then
                            If _Filters.ResourcesFilter.FilterEditItems IsNot Nothing Then
                                For Each ctrlEdit As SelectFilterBarEditItem In _Filters.ResourcesFilter.FilterEditItems
                                    ctrlEdit.EditValue = Nothing
                                Next
                                _ResourcesFilter = Me.CreateFilterString(_Filters.ResourcesFilter)
                            End If
                        End If
                        ' Clearing also restarts the refresh countdown, as applying a filter does.
                        _RefreshAfter = DateTime.Now.AddMinutes(_SchConfig.RefreshDataTime)
                        Call FilterAndRefreshData(_AppointmentsFilter, _ResourcesFilter)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"No se ha podido quitar los filtros del programador, Error: [{ex.Message}]", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me._isRefresh = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Location and reminder are always hidden. When FlyoutHtmlText is set, each {Column}
    ''' placeholder is filled from the appointment's data row and the result is shown in a
    ''' WebBrowser that replaces the flyout content. Any error leaves the default flyout.
    ''' </summary>
    Private Sub ProcessBarData_FlyoutShowing(ByVal sender As Object, ByVal e As AppointmentFlyoutShowingEventArgs)

        Try
            Dim data As IAppointmentFlyoutData = e.FlyoutData
            data.ShowLocation = False
            data.ShowReminder = False
            If _SchConfig IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(_SchConfig.FlyoutHtmlText) Then
                Dim _html As New StringBuilder()
                _html.Append(_SchConfig.FlyoutHtmlText)
                ' Matches a word inside braces, such as {Client} or {Start_Date}; text like {a b}
                ' does not match and stays untouched.
                Dim rgxColumns As Regex = New Regex("\{\w+\}")
                Dim columnsFound As MatchCollection = rgxColumns.Matches(_SchConfig.FlyoutHtmlText)
                If columnsFound.Count > 0 Then
                    ' Without a backing DataRowView the template is shown with its placeholders
                    ' unfilled.
                    Dim _RowAppointment As DataRowView = TryCast(TryCast(e.FlyoutData.Appointment, IPersistentObject).GetRow(_Scheduler.Storage), DataRowView)
                    If _RowAppointment IsNot Nothing Then
                        Dim ColumnName As String
                        Dim ColumnValue As String

                        For Each fld As Match In columnsFound
                            Try
                                ' Example: a match "{Client}" gives ColumnName "Client". If no
                                ' such column exists, Columns returns Nothing, reading DataType
                                ' throws, and the inner Catch leaves that placeholder as written.
                                ColumnName = fld.Value.Replace("{", String.Empty).Replace("}", String.Empty)
                                ColumnValue = String.Empty
                                ' Verifica el tipo de la columna
                                Select Case _RowAppointment.Row.Table.Columns(ColumnName).DataType
                                    ' Dates are shown as dd/MM/yyyy; a DBNull date leaves an empty
                                    ' string.
                                    Case GetType([Date])
                                        ' fechas
                                        If Not IsDBNull(_RowAppointment.Row(ColumnName)) Then ColumnValue = CDate(_RowAppointment.Row(ColumnName)).ToString("dd/MM/yyyy")
                                    ' True shows "[X]"; False or DBNull shows "[  ]".
                                    Case GetType([Boolean])
                                        ' boolean
                                        ColumnValue = If(Not IsDBNull(_RowAppointment.Row(ColumnName)) AndAlso CBool(_RowAppointment.Row(ColumnName)), "[X]", "[  ]")
                                    ' Other types use ToString and Trim, so a string "North  "
                                    ' becomes "North" and DBNull becomes an empty string.
                                    Case Else
                                        ' strings(decimal, int, etc..)
                                        ColumnValue = _RowAppointment.Row(ColumnName).ToString().Trim()
                                End Select
                                ' String.Format("{{{0}}}", "Client") yields "{Client}".
                                ' StringBuilder.Replace changes every copy, so a placeholder
                                ' repeated in the template is filled in one pass and later
                                ' duplicate matches find nothing left. HtmlEncode keeps row text
                                ' from being read as markup.
                                _html.Replace(String.Format("{{{0}}}", ColumnName), System.Net.WebUtility.HtmlEncode(ColumnValue))
                            Catch ex As Exception
                                ' no hacer nada
                            End Try
                        Next
                    End If
                End If

                ' Create WebBrowser
                Dim Browser As New WebBrowser
                ' Drop, context menu, scroll bars and browser shortcuts are turned off, leaving a
                ' fixed 320 by 240 display-only view.
                Browser.AllowWebBrowserDrop = False
                Browser.IsWebBrowserContextMenuEnabled = False
                Browser.ScrollBarsEnabled = False
                Browser.WebBrowserShortcutsEnabled = False
                Browser.Size = New System.Drawing.Size(320, 240)
                Browser.DocumentText = _html.ToString
                ' Assigning e.Control makes the scheduler show this browser instead of its
                ' built-in flyout content.
                e.Control = Browser
            End If
        Catch ex As Exception
            ' No se hace nada
        End Try
    End Sub

End Class
End Namespace
