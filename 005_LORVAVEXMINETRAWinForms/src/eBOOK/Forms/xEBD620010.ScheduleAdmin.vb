' Administers one schedule configuration. LoadAdmin creates the business objects and obtains mc,
' either by loading ScheduleId or by building a new entity, then fills the combo items and lookup
' bindings. LoadData copies mc's general data, filters, start and end rules and mapping
' preferences into the editors. LoadData depends on LoadAdmin having run first, because it reads
' mc and sets SelectedIndex on combos that LoadAdmin fills. Ribbon buttons pass testing, adding,
' editing and removing to __ne74bf2261364eab9677f5fae. The finish handler calls GetData, saves mc
' and its custom scheduler layout inside one connection and transaction set, and sets DialogResult
' to OK.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms.BaseForms
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Clases
Imports LORVAVEX.EVRERA.DataAccess
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation
Imports DevExpress.XtraScheduler
Imports Browser = System.Windows.Forms.WebBrowser
Namespace eBOOK.Forms
Partial Public Class xEBD620010
    Inherits eBookGeneralRibbonForm
#Region "Declaraciones"
    ''' <summary>
    ''' Created in LoadAdmin; its GetSimpleHelpTable is the single data source shared by every book
    ''' lookup.
    ''' </summary>
    Private nc As CLS_Book
#End Region
#Region "Eventos"
    ''' <summary>
    ''' Hides location and reminder in the appointment flyout. When mc has non-blank FlyoutHtmlText,
    ''' it replaces the flyout content with a 320x240 WebBrowser showing that HTML. Every exception
    ''' is caught and ignored, so the flyout still opens without the custom content.
    ''' </summary>
    Private Sub oSchedulerAppointmentFlyoutShowing(ByVal sender As Object, ByVal e As AppointmentFlyoutShowingEventArgs)
        Try
            Dim fd = e.FlyoutData
            fd.ShowLocation = False
            fd.ShowReminder = False

            If mc IsNot Nothing Then
                If Not String.IsNullOrWhiteSpace(mc.FlyoutHtmlText) Then
                    Dim wb As Browser = New Browser()
                    With wb
                        ' Drop, context menu, scroll bars and shortcuts are turned off, so the
                        ' browser acts only as a fixed-size rendering of the HTML text.
                        .AllowWebBrowserDrop = False
                        .IsWebBrowserContextMenuEnabled = False
                        .ScrollBarsEnabled = False
                        .WebBrowserShortcutsEnabled = False
                        .Size = New Size(320, 240)
                        .DocumentText = mc.FlyoutHtmlText
                    End With
                    ' Assigning e.Control makes the flyout show the browser in place of its
                    ' default content.
                    e.Control = wb
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Builds a CLS_ButtonInfo for this program and section with ScheduleId as the configuration
    ''' id, then gives it to __ne74bf2261364eab9677f5fae with bStart set and calls that control's
    ''' LoadData. A failure shows a warning box instead of propagating.
    ''' </summary>
    Private Sub BarbtnScheduleTesting_ItemClick(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Try
            Dim objInfo As New CLS_ButtonInfo
            With objInfo
                ' Enum ToString returns the member name, so ProgramName and ProgramSectionName
                ' both become the text "xEBD620010".
                .ProgramName = CLS_ButtonInfo.eProgramName.xEBD620010.ToString
                .ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.xEBD620010.ToString
                .IdConfiguracion = Me.ScheduleId
            End With

            With Me.__ne74bf2261364eab9677f5fae
                .ProcessInfo = objInfo
                .ShowGeneralInfoGroup = True
                .bStart = True
                .LoadData()
            End With

        Catch ex As Exception
            MessageBox.Show($"Se produjo el siguiente error al testear el Job del Programador: {ex.Message}", "Schedules Administration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Add, edit and remove go entirely to __ne74bf2261364eab9677f5fae; Add receives False.
    ''' </summary>
    Private Sub BarbtnScheduleAdd_ItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.__ne74bf2261364eab9677f5fae.Add(False)
    End Sub
    Private Sub BarbtnScheduleEdit_ItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.__ne74bf2261364eab9677f5fae.Edit()
    End Sub
    Private Sub BarbtnScheduleRemove_ItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.__ne74bf2261364eab9677f5fae.Delete()
    End Sub
    ''' <summary>
    ''' The steps run in a fixed order: start connections and transactions, GetData, Save, layout
    ''' save, then commit. DialogResult is set to OK only when every step succeeds. On any exception
    ''' the form stays open after the rollback and the warning.
    ''' </summary>
    Private Sub BackoneAdmin_FinishClick(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            ' A new CLS_PRILAZAConnections replaces the shared SqlHelper instance before any data
            ' call, and its transactions start before GetData and Save run.
            SqlHelper.PRILAZAConnections = New CLS_PRILAZAConnections
            SqlHelper.PRILAZAConnections.StartConnectionsAndTransactions()

            Me.GetData()

            ' Save's return value is written back to mc.Id, so a new schedule has its id before
            ' the layout below is stored under mc.Id.ToString. Moving the layout save above this
            ' line would key it by the old id.
            mc.Id = lc.Save(mc)

            'Save Custom Layout
            Dim layout = CLS_ScheduleLayout.GetCustomLayout(__nc716c29b11cfc1bb4a13efdd)
            ' The layout comes from __nc716c29b11cfc1bb4a13efdd through
            ' CLS_ScheduleLayout.GetCustomLayout and is saved with the schedule id text as one of
            ' its keys.
            CLS_ControlsLayouts.SaveLayout("", "", mc.Id.ToString, layout)

            SqlHelper.PRILAZAConnections.CloseWithCommit()

            MessageBox.Show("Se grabaron los cambios con éxito.", "Schedules Administration", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' The ?. operator skips the rollback when PRILAZAConnections is Nothing.
            SqlHelper.PRILAZAConnections?.CloseWithRollBack()
            MessageBox.Show($"Se produjo el siguiente error al grabar los cambios: {ex.Message}", "Schedules Administration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region
#Region "Métodos"
    ''' <summary>
    ''' Loads the entity for a positive ScheduleId or creates a default one, then sets editor state,
    ''' combo items and lookup bindings. If the entity for ScheduleId is missing, a warning is
    ''' shown, the form is closed and the method returns before any editor setup. Exceptions are
    ''' rethrown as a new Exception that keeps only the message.
    ''' </summary>
    Private Sub LoadAdmin()
        Try

            lc = New CLS_eSchedulesConfig_BAL()
            nc = New CLS_Book()

            If ScheduleId > 0 Then
                mc = lc.GetEntityObject(ScheduleId)
                If mc Is Nothing Then
                    MessageBox.Show($"La tarea {ScheduleId} ya no se encuentra disponible.", "Schedules Administration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.Close()
                    Return
                End If
            Else
                ' For a new schedule both the start date and the end date default to today at
                ' 00:00, because Now.Date drops the time part.
                mc = New CLS_eSchedulesConfig_Info
                With mc.StartDateInfo
                    .StartDate = Now.Date
                End With
                With mc.EndDateInfo
                    .AptEndDate = Now.Date
                End With
            End If

            ' An Id of zero or less marks an unsaved schedule, and for it the wizard page
            ' __n01ccca45b56d92491ae313c7 is hidden.
            If mc.Id <= 0 Then
                CType(Me.__n01ccca45b56d92491ae313c7, DevExpress.XtraWizard.BaseWizardPage).Visible = False
            End If

            ' Once a Code exists, __neb0b49469869b20f831da6b9 is disabled; LoadData puts Code into
            ' this same editor, so an existing code is shown but cannot be changed.
            If Not String.IsNullOrWhiteSpace(mc.Code) Then
                CType(Me.__neb0b49469869b20f831da6b9, Control).Enabled = False
            End If

            ' The start and end date-type combos both get the eDateType descriptions, and both
            ' interval combos get the eIntervalType descriptions. In each pair the second combo
            ' copies the first one's items. LoadData sets SelectedIndex straight from the stored
            ' enum value, so a value selects the right item only if the list is in enum-value
            ' order starting at 0.
            Me.__ne87e2868605092e976e93345.Properties.Items.AddRange(Funciones.GetEnumDescriptions(GetType(CLS_eSchedulesConfig_Info.eDateType)))
            Me.__n5fe5f2aaf40c5df052e21a42.Properties.Items.AddRange(Me.__ne87e2868605092e976e93345.Properties.Items)
            Me.__n82b10a01b3e24fe135aea8c1.Properties.Items.AddRange(Funciones.GetEnumDescriptions(GetType(CLS_eSchedulesConfig_Info.eIntervalType)))
            Me.__n697b0d6b691934e524f482bd.Properties.Items.AddRange(Me.__n82b10a01b3e24fe135aea8c1.Properties.Items)

            ' Index 0 is preselected so a new schedule has a value in each combo; for a loaded
            ' schedule LoadData overwrites it.
            Me.__ne87e2868605092e976e93345.SelectedIndex = 0
            Me.__n5fe5f2aaf40c5df052e21a42.SelectedIndex = 0
            Me.__n82b10a01b3e24fe135aea8c1.SelectedIndex = 0
            Me.__n697b0d6b691934e524f482bd.SelectedIndex = 0

            ' The lookup configured here and the ones below share one DataSource, with
            ' eBOOK_SHORT_TEXT as both display and value member. Their EditValue is therefore the
            ' book short text, which LoadData writes from BookName and the data-source properties.
            With Me.__n454a54934989a75db038cfc2.Properties

                .DisplayMember = "eBOOK_SHORT_TEXT"
                .ValueMember = "eBOOK_SHORT_TEXT"
                .DataSource = nc.GetSimpleHelpTable

                Me.__n1cd0c45076936345ad70cbb4.Properties.DisplayMember = .DisplayMember
                Me.__n1cd0c45076936345ad70cbb4.Properties.ValueMember = .ValueMember
                Me.__n1cd0c45076936345ad70cbb4.Properties.DataSource = .DataSource

                Me.__ndd20b91d7c1f44144d5fc276.Properties.DisplayMember = .DisplayMember
                Me.__ndd20b91d7c1f44144d5fc276.Properties.ValueMember = .ValueMember
                Me.__ndd20b91d7c1f44144d5fc276.Properties.DataSource = .DataSource

                Me.__n4360e893a799ce9fe507ac2d.Properties.DisplayMember = .DisplayMember
                Me.__n4360e893a799ce9fe507ac2d.Properties.ValueMember = .ValueMember
                Me.__n4360e893a799ce9fe507ac2d.Properties.DataSource = .DataSource

                Me.__nd66c72debf414b3d188f9d42.Properties.DisplayMember = .DisplayMember
                Me.__nd66c72debf414b3d188f9d42.Properties.ValueMember = .ValueMember
                Me.__nd66c72debf414b3d188f9d42.Properties.DataSource = .DataSource

                Me.__ne3bc4c2032bff76e7014dcf2.Properties.DisplayMember = .DisplayMember
                Me.__ne3bc4c2032bff76e7014dcf2.Properties.ValueMember = .ValueMember
                Me.__ne3bc4c2032bff76e7014dcf2.Properties.DataSource = .DataSource

                Me.__n8b2c1de52ebf9710bc08c013.Properties.DisplayMember = .DisplayMember
                Me.__n8b2c1de52ebf9710bc08c013.Properties.ValueMember = .ValueMember
                Me.__n8b2c1de52ebf9710bc08c013.Properties.DataSource = .DataSource

            End With

            ' The field-name editors use SECTION_FIELD_NAME as both display and value member; this
            ' method binds no data source to them.
            With Me.__n42a831a7e8e1b6a803c4bc79

                .DisplayMember = "SECTION_FIELD_NAME"
                .ValueMember = "SECTION_FIELD_NAME"

                Me.__n4ab866bb1304bf4fa66a537e.DisplayMember = .DisplayMember
                Me.__n4ab866bb1304bf4fa66a537e.ValueMember = .ValueMember

                Me.__n53ff5e514e9762f0719b24d5.DisplayMember = .DisplayMember
                Me.__n53ff5e514e9762f0719b24d5.ValueMember = .ValueMember

                Me.__naa0f8d18168d18dcf8a6323d.DisplayMember = .DisplayMember
                Me.__naa0f8d18168d18dcf8a6323d.ValueMember = .ValueMember

                Me.__n522ab4b4c4e0cff77070cb30.DisplayMember = .DisplayMember
                Me.__n522ab4b4c4e0cff77070cb30.ValueMember = .ValueMember

                Me.__n84ebca929ff1a8bcc7407b20.Properties.DisplayMember = .DisplayMember
                Me.__n84ebca929ff1a8bcc7407b20.Properties.ValueMember = .ValueMember

                Me.__n66d6ff5601b076706f390419.Properties.DisplayMember = .DisplayMember
                Me.__n66d6ff5601b076706f390419.Properties.ValueMember = .ValueMember

            End With


        Catch ex As Exception
            Throw New Exception($"{ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Copies mc into the editors in four groups: general data, stored filters, time-of-day and
    ''' date rules, and mapping preferences. A failure is rethrown with only its message.
    ''' </summary>
    Private Sub LoadData()
        Try
            With mc
                'Datos Generales
                Me.__neb0b49469869b20f831da6b9.Text = .Code
                Me.__nfa4eacedfbe0cd4c8cb83769.Text = .Name
                Me.__n22c91022e2f43192b22dcdaa.Text = .Description
                Me.__n04fc0789f78ab665ff88bb5f.Checked = .OutOfInterval
                Me.__n96f4cd34dc86ad6b6d4e45f8.Value = .RefreshDataTime

                'Selected filters
                Dim cTF As CLS_TemplateFilters = Nothing
                ' Only a positive id is resolved. The editor is filled only when
                ' CLS_TemplateFilters returns a positive FilterId; the id is kept in Tag and the
                ' description is shown as text.
                If .AppointmentFilterId > 0 Then
                    cTF = New CLS_TemplateFilters(.AppointmentFilterId)
                    If cTF IsNot Nothing Then
                        If cTF.FilterId > 0 Then
                            CType(Me.__nc1d449edc7bb8692cd1a3ad0, Control).Tag = cTF.FilterId
                            CType(Me.__nc1d449edc7bb8692cd1a3ad0, DevExpress.XtraEditors.TextEdit).Text = cTF.FilterDescription
                        End If
                    End If
                End If

                If .ResourceFilterId > 0 Then
                    cTF = New CLS_TemplateFilters(.ResourceFilterId)
                    If cTF IsNot Nothing Then
                        If cTF.FilterId > 0 Then
                            CType(Me.__n95fa0cc655629f5ef94af6b7, Control).Tag = cTF.FilterId
                            CType(Me.__n95fa0cc655629f5ef94af6b7, DevExpress.XtraEditors.TextEdit).Text = cTF.FilterDescription
                        End If
                    End If
                End If

                'Selected Date Periods
                If Not String.IsNullOrWhiteSpace(.AptStartDateTimeOfDay) Then
                    ' The time of day is parsed as a TimeSpan and set on a fixed 1900 date,
                    ' because the time editor takes a Date; its check box is then ticked. For
                    ' example, "08:30:00" gives 08:30:00, and "1.02:00:00" gives 02:00:00 because
                    ' Days is dropped. An unparsable string is written to the console, and neither
                    ' editor is changed.
                    Try
                        With TimeSpan.Parse(.AptStartDateTimeOfDay)
                            Me.__n0409dd9039f14382d2685b7e.Time = New Date(1900, 1, 1, .Hours, .Minutes, .Seconds)
                            Me.__n88485bb8dd89d2ceb96d41d4.Checked = True
                        End With
                    Catch ex As Exception
                        Console.WriteLine(ex.Message)
                    End Try
                End If

                ' The end time of day is handled the same way and controls its own time editor and
                ' check box.
                If Not String.IsNullOrWhiteSpace(.AptEndDateTimeOfDay) Then
                    Try
                        With TimeSpan.Parse(.AptEndDateTimeOfDay)
                            Me.__n5989ab44d509e2a585cf8672.Time = New Date(1900, 1, 1, .Hours, .Minutes, .Seconds)
                            Me.__n5bba9280457e6e158e4592e7.Checked = True
                        End With
                    Catch ex As Exception
                        Console.WriteLine(ex.Message)
                    End Try
                End If

                With .StartDateInfo
                    ' Type and IntervalType are used directly as combo indexes, relying on the
                    ' item order set in LoadAdmin.
                    Me.__ne87e2868605092e976e93345.SelectedIndex = .Type

                    Me.__n4bbb1d2fbf6898a1b3e5d4b3.DateTime = .StartDate
                    ' Setting EditValue selects the lookup row whose eBOOK_SHORT_TEXT equals
                    ' BookName.
                    CType(Me.__ne3bc4c2032bff76e7014dcf2, BaseEdit).EditValue = .BookName
                    CType(Me.__n84ebca929ff1a8bcc7407b20, BaseEdit).EditValue = .FieldName
                    Me.__n03b11f4d1dd559004e6c55be.Value = .DocumentNumber
                    Me.__n82b10a01b3e24fe135aea8c1.SelectedIndex = .IntervalType
                    Me.__ncb69062235e30262837e8f30.Value = .IntervalValue
                    Me.__ne4b5716d53cb034925f2d9e9.Checked = .Exclude

                End With
                With .EndDateInfo
                    ' The end rule mirrors the start rule, except that its date comes from
                    ' AptEndDate.
                    Me.__n5fe5f2aaf40c5df052e21a42.SelectedIndex = .Type

                    Me.__n589234a6aae0ec93cec3a300.DateTime = .AptEndDate
                    CType(Me.__n8b2c1de52ebf9710bc08c013, BaseEdit).EditValue = .BookName
                    CType(Me.__n66d6ff5601b076706f390419, BaseEdit).EditValue = .FieldName
                    Me.__n9551f13ea4a4d1a4656c4937.Value = .DocumentNumber
                    Me.__n697b0d6b691934e524f482bd.SelectedIndex = .IntervalType
                    Me.__n80f7da62f7ff26c05ce139d1.Value = .IntervalValue
                    Me.__n0efca61fad1e9eb3d2b8f3b3.Checked = .Exclude

                End With

                'Preferences
                Me.__nc9e50daf4b135b9a08df5398.DataSource = ToLookUp(.AppointmentMapping)
                ' Each mapping grid is bound to the ToLookUp result of its matching mapping
                ' property.
                Me.__n3850cb31d5b482cbf390a961.DataSource = ToLookUp(.AppointmentStatusMapping)
                Me.__n89a727723144bdb9fdbeb245.DataSource = ToLookUp(.AppointmentLabelMapping)
                Me.__ncbc4930928667536ae02f225.DataSource = ToLookUp(.ResourceMapping)
                Me.__n954eecc30823e268065bc4dc.DataSource = ToLookUp(.ResourceStatusMapping)

                ' The data-source lookups receive the stored short-text values, which match the
                ' eBOOK_SHORT_TEXT value member bound in LoadAdmin.
                CType(Me.__n454a54934989a75db038cfc2, BaseEdit).EditValue = .AppointmentDataSource
                CType(Me.__n4360e893a799ce9fe507ac2d, BaseEdit).EditValue = .AppointmentStatusDataSource
                CType(Me.__nd66c72debf414b3d188f9d42, BaseEdit).EditValue = .AppointmentLabelDataSource
                CType(Me.__n1cd0c45076936345ad70cbb4, BaseEdit).EditValue = .ResourceDataSource
                CType(Me.__ndd20b91d7c1f44144d5fc276, BaseEdit).EditValue = .ResourceStatusDataSource

            End With
        Catch ex As Exception
            Throw New Exception($"{ex.Message}")
        End Try
    End Sub
#End Region

End Class
End Namespace
