' Builds and reads back the editable mapping tables, validates them and fills a scheduler preview
' for a schedule configuration form. Guardar copies every editor value into mSchedulesConfig, and
' each mapping grid's DataTable is written back onto its mapping object through
' GetValueFrom_Mapping. That table is the one GetDataSourceFrom_Mapping builds from the same
' object's properties, so the two methods must keep the same column names and row keys.
' UpdateDataSourceColumnToVLSourceColumn and ValidateMandatoryMap check those tables first and
' stop at the first gap, while LoadSchedulerResources gives the preview fixed sample resources and
' appointments.
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.Reports
Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.CoreFoundation.EntityObjects
Imports DevExpress.XtraNavBar
Imports LORVAVEX.MINETRA.CoreFoundation.BusinessLayer
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.eEXPORT
Imports DevExpress.XtraScheduler.Reporting
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraScheduler.Services
Imports LORVAVEX.MINETRA.WinForms.ControlsLibrary
Imports System.ComponentModel
Imports DevExpress.XtraScheduler.Commands

Namespace eBOOK.Forms
    Partial Public Class xEBD620010
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Guardar reads this value as the data refresh time.
        ''' </summary>
        Private WithEvents Spin_Refresh_Time As SpinEdit
        Private WithEvents LCI_Refresh_Time As DevExpress.XtraLayout.LayoutControlItem
        Private WithEvents LCT_Refresh_Time As DevExpress.XtraLayout.LayoutControlItem
        Private WithEvents LCT_Out_Of_Interval As DevExpress.XtraLayout.LayoutControlItem

        ''' <summary>
        ''' Guardar writes this configuration object and LoadSchedulerResources reads its image
        ''' mappings, so it must be assigned before either runs.
        ''' </summary>
        Dim mSchedulesConfig As CLS_eSchedulesConfig_Info

        ''' <summary>
        ''' Every failure, including a missing mSchedulesConfig, is rethrown as a new Exception
        ''' whose text carries the original message.
        ''' </summary>
        Private Sub Guardar()
            Try
                With mSchedulesConfig

                    .Code = Txt_Code.Text
                    .Name = Txt_Name.Text
                    .Description = Txt_Description.Text

                    .OutOfInterval = TCCheck_Out_Of_Interval.Checked
                    ' CType from the spin's Decimal value rounds to the nearest even integer, so
                    ' 2.5 is stored as 2 and 3.5 as 4.
                    .RefreshDataTime = CType(Spin_Refresh_Time.Value, Integer)

                    ' Both time-of-day values are cleared first so that an unchecked daily option
                    ' saves an empty string rather than the previous time.
                    .AptStartDateTimeOfDay = String.Empty
                    .AptEndDateTimeOfDay = String.Empty

                    If TCCheck_Apt_Start_Isdaily.Checked Then

                        ' The time is stored as text in the format given by the lookup, and only
                        ' while the daily option is checked.
                        .AptStartDateTimeOfDay = TimeEdit_Apt_Start_Time.Time.ToString(Global.y.a(183263502))

                    End If

                    If TCCheck_Apt_End_Isdaily.Checked Then

                        .AptEndDateTimeOfDay = TimeEdit_Apt_End_Time.Time.ToString(Global.y.a(183263502))

                    End If

                    If Xceed_Define_Filter_Taks.Tag IsNot Nothing Then
                        ' AndAlso stops the late-bound "> 0" test from running on a non-numeric
                        ' Tag: a Tag of 12 is saved as 12, while a Tag of -3 or of non-numeric
                        ' text saves 0.
                        If IsNumeric(Xceed_Define_Filter_Taks.Tag) AndAlso Xceed_Define_Filter_Taks.Tag > 0 Then

                            .AppointmentFilterId = CType(Xceed_Define_Filter_Taks.Tag, Integer)

                        Else
                            .AppointmentFilterId = 0
                        End If
                    Else
                        .AppointmentFilterId = 0
                    End If

                    If Xceed_Define_Filter_Resource.Tag IsNot Nothing Then
                        ' Same rule as the task filter: only a numeric Tag above zero is kept, and
                        ' anything else stores 0.
                        If IsNumeric(Xceed_Define_Filter_Resource.Tag) AndAlso Xceed_Define_Filter_Resource.Tag > 0 Then

                            .ResourceFilterId = CType(Xceed_Define_Filter_Resource.Tag, Integer)

                        Else
                            .ResourceFilterId = 0
                        End If
                    Else
                        .ResourceFilterId = 0
                    End If

                    With .StartDateInfo

                        ' The combo's SelectedIndex is cast straight to the enum, so the combo
                        ' items must be in the same order as eDateType's values, and an empty
                        ' selection stores -1.
                        .Type = CType(CmBox_Start_Date_Typow.SelectedIndex, CLS_eSchedulesConfig_Info.eDateType)
                        .StartDate = DTPicker_Apt_Start_Date.DateTime

                        .BookName = CType(Cmb_BooksNames_Start_Date.EditValue, String)
                        .FieldName = CType(Cmb_Fields_Start_Date.EditValue, String)
                        .DocumentNumber = CType(Spin_DocId_Start_Date.Value, Integer)

                        ' The item order of this frequency combo must likewise match
                        ' eIntervalType.
                        .IntervalType = CType(CmBox_Frequency_Start_Date.SelectedIndex, CLS_eSchedulesConfig_Info.eIntervalType)
                        .IntervalValue = CType(spin_Step_Start_Date.Value, Integer)

                        .Exclude = CheckBox_Start_Date_Exclude.Checked

                    End With

                    With .EndDateInfo

                        .Type = CType(CmBox_End_Date_Type.SelectedIndex, CLS_eSchedulesConfig_Info.eDateType)
                        .AptEndDate = DTPicker_Apt_End_Date.DateTime

                        .BookName = CType(Cmb_Object_End_Date.EditValue, String)
                        .FieldName = CType(Cmb_Object_Field_End_Date.EditValue, String)
                        .DocumentNumber = CType(Spin_Doc_Id_End_Date.Value, Integer)

                        .IntervalType = CType(CmBox_Type_Frequency_End_Date.SelectedIndex, CLS_eSchedulesConfig_Info.eIntervalType)
                        .IntervalValue = CType(Spin_Frequency_End_Date.Value, Integer)

                        .Exclude = CheckBox_End_Exclude.Checked

                    End With

                    ' Each grid's DataSource must be the DataTable made by
                    ' GetDataSourceFrom_Mapping for the same mapping object; TryCast gives Nothing
                    ' for anything else.
                    GetValueFrom_Mapping(.AppointmentMapping, TryCast(Dtgrid_Appointment_Mapping.DataSource, DataTable))
                    GetValueFrom_Mapping(.AppointmentStatusMapping, TryCast(Dtgrid_Apt_Status_Mapping.DataSource, DataTable))
                    GetValueFrom_Mapping(.AppointmentLabelMapping, TryCast(Dtgrid_Apt_Labels_Mapping.DataSource, DataTable))

                    GetValueFrom_Mapping(.ResourceMapping, TryCast(Dtgrid_Resource_Mapping.DataSource, DataTable))
                    GetValueFrom_Mapping(.ResourceStatusMapping, TryCast(Dtgrid_Resource_Status_Mapping.DataSource, DataTable))

                    ' The chosen data source names are saved separately from the field mappings
                    ' above.
                    .AppointmentDataSource = CType(Cmb_Object_Appointment_Mapping.EditValue, String)
                    .AppointmentStatusDataSource = CType(Cmb_Object_Apt_Mapping_Status.EditValue, String)
                    .AppointmentLabelDataSource = CType(Cmb_Object_Apt_Mapping_Labels.EditValue, String)

                    .ResourceDataSource = CType(Cmb_Object_Resource_Mapping.EditValue, String)
                    .ResourceStatusDataSource = CType(Cmb_Object_Resource_Mapping_Status.EditValue, String)

                End With

            Catch ex As Exception
                Throw New Exception(String.Format(Global.y.a(182992847), ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Makes one row per public property of _Source, holding the property name, a caption, the
        ''' current value, a mandatory flag and a field type, for use as a mapping grid's data
        ''' source.
        ''' </summary>
        Private Function GetDataSourceFrom_Mapping(ByVal _Source As Object) As DataTable

            Try
                Dim tblRet As New DataTable
                With tblRet
                    Dim Prop_ As System.Reflection.PropertyInfo() = _Source.GetType().GetProperties()

                    .Columns.Add(Global.y.a(183489740), GetType(String)).Caption = Global.y.a(183489788)
                    .Columns.Add(Global.y.a(183366205), GetType(String)).Caption = Global.y.a(183490133)
                    .Columns.Add(Global.y.a(183304509), GetType(String)).Caption = Global.y.a(183489795)
                    ' The third column holds the mapped value as text; the Boolean column marks
                    ' rows that UpdateDataSourceColumnToVLSourceColumn requires to be filled.
                    .Columns.Add(Global.y.a(183490318), GetType(Boolean)).Caption = Global.y.a(183455978)
                    .Columns.Add(Global.y.a(183333421), GetType(Object)).Caption = Global.y.a(183333437)

                    For i As Integer = 0 To Prop_.Length - 1
                        Dim pi As System.Reflection.PropertyInfo = Prop_(i)
                        ' Properties whose names end with the lookup's suffix, in any letter case,
                        ' get no row, so GetValueFrom_Mapping leaves them unchanged.
                        If pi.Name.EndsWith(Global.y.a(183378039), StringComparison.OrdinalIgnoreCase) Then Continue For

                        Dim descuptionAtr = CType(pi.GetCustomAttributes(GetType(DisplayNameAttribute), False), DisplayNameAttribute())
                        ' The caption comes from DisplayNameAttribute when present and falls back
                        ' to the property name.
                        Dim DisplayName As String = If(descuptionAtr.Length > 0, descuptionAtr(0).DisplayName, pi.Name)

                        Dim val = CType(pi.GetCustomAttributes(GetType(CLS_eSchedulesConfig_Info.Mandatory), False), CLS_eSchedulesConfig_Info.Mandatory())
                        Dim blnMandatory As Boolean = If(val.Length > 0, val(0).Value, False)

                        Dim tpf = CType(pi.GetCustomAttributes(GetType(CLS_eSchedulesConfig_Info.FieldType), False), CLS_eSchedulesConfig_Info.FieldType())
                        ' Properties without a FieldType attribute are listed with type Object,
                        ' and those without Mandatory are optional.
                        Dim Type As Type = If(tpf.Length > 0, tpf(0).Value, GetType(Object))

                        ' The value is stored in a String column, so ADO.NET converts non-string
                        ' property values to text here.
                        .Rows.Add(pi.Name, DisplayName, pi.GetValue(_Source, Nothing), blnMandatory, Type)
                    Next

                End With
                Return tblRet
            Catch ex As Exception
                Throw New Exception(String.Format(Global.y.a(182991911), ex.Message))
            End Try

        End Function

        ''' <summary>
        ''' Writes the grid's edited values back onto _Source by matching each property name against
        ''' the table built by GetDataSourceFrom_Mapping.
        ''' </summary>
        Private Sub GetValueFrom_Mapping(ByVal _Source As Object, ByVal MAP_ As DataTable)
            Try
                Dim Prop_ As System.Reflection.PropertyInfo() = _Source.GetType().GetProperties()

                For index As Integer = 0 To Prop_.Length - 1
                    Dim pi As System.Reflection.PropertyInfo = Prop_(index)
                    ' Only the first matching row is used, and properties with no row keep their
                    ' current value.
                    Dim pRow = MAP_.Select(String.Format(Global.y.a(182991874), pi.Name))
                    If pRow IsNot Nothing Then
                        If pRow.Length > 0 Then
                            Dim Val_ As String = pRow(0)(Global.y.a(183304509)).ToString()
                            ' The value is always set as a String, so every mapped property must
                            ' be a writable String; a DBNull cell becomes an empty string through
                            ' ToString.
                            pi.SetValue(_Source, Val_, Nothing)
                        End If
                    End If
                Next

            Catch ex As Exception
                Throw New Exception(String.Format(Global.y.a(182991897), ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Blanks each row's value when no template collection is given or when GetField, called
        ''' with 'E', finds no field of that name, so mappings to fields absent from the template
        ''' are cleared.
        ''' </summary>
        Private Sub GetErrorFromReport(ByVal _Data As DataTable, ByVal _Fields As CLS_Template_Field_Collection)

            Try
                If _Data IsNot Nothing AndAlso _Data.Rows.Count > 0 Then
                    For Each pRow As DataRow In _Data.Rows
                        If _Fields Is Nothing OrElse _Fields.GetField(pRow(Global.y.a(183304509)).ToString(), "E"c) Is Nothing Then
                            pRow(Global.y.a(183304509)) = String.Empty
                        End If
                    Next
                End If

            Catch ex As Exception
                Throw New Exception(String.Format(Global.y.a(182991989), ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' _Map must be a DataTable built by GetDataSourceFrom_Mapping, and _Item is the property
        ''' name of the row to check.
        ''' </summary>
        Private Sub ValidateMandatoryMap(ByVal _Map As Object, ByVal _Item As String)
            Dim pRow As DataRow() = TryCast(_Map, DataTable).Select(String.Format(Global.y.a(182991874), _Item))
            If pRow IsNot Nothing AndAlso pRow.Length > 0 Then
                ' The error message uses the row's caption column rather than the property name,
                ' so the user sees the display name.
                If String.IsNullOrWhiteSpace(pRow(0)(Global.y.a(183304509)).ToString()) Then
                    Throw New Exception(String.Format(Global.y.a(182992007), pRow(0)(Global.y.a(183366205)).ToString()))
                End If
            Else
                ' A missing row is reported by its property name, as there is no caption to show.
                Throw New Exception(String.Format(Global.y.a(182991958), _Item))
            End If

        End Sub


        ''' <summary>
        ''' Despite its name, this fills the preview scheduler with three fixed sample resources and
        ''' three sample appointments that share resource ids 1 to 3.
        ''' </summary>
        Private Sub LoadSchedulerResources()
            Dim Dt_Resources As New DataTable
            With Dt_Resources
                .Columns.Add(Global.y.a(183251657))
                .Columns.Add(Global.y.a(182992107))
                .Columns.Add(Global.y.a(182992117), GetType(Image))

                Dim img As System.Drawing.Image = Nothing
                ' The preview shows a resource image only when either the resource or resource
                ' status mapping has a non-blank Image field.
                If Not String.IsNullOrWhiteSpace(mSchedulesConfig.ResourceMapping.Image) OrElse Not String.IsNullOrWhiteSpace(mSchedulesConfig.ResourceStatusMapping.Image) Then
                    Dim size = Sch_Eventos.OptionsView.ResourceHeaders.ImageSize
                    ' Each side falls back to the embedded image when the header size is zero or
                    ' negative and is capped at 256, so a 0 by 300 header gives the image's width
                    ' by 256.
                    If size.Width <= 0 Then size.Width = My.Resources.Appointment.Width
                    If size.Width > 256 Then size.Width = 256

                    If size.Height <= 0 Then size.Height = My.Resources.Appointment.Height
                    If size.Height > 256 Then size.Height = 256

                    ' The one scaled bitmap is shared by all three resource rows.
                    img = New Bitmap(My.Resources.Appointment, size)
                End If

                .Rows.Add(1, Global.y.a(182992065), img)
                .Rows.Add(2, Global.y.a(182992080), img)
                .Rows.Add(3, Global.y.a(182992163), img)

                ' The mapped names are the same lookup strings used for the columns added above,
                ' so columns and mappings must change together.
                Sch_Storage_Eventos.Resources.Mappings.Id = Global.y.a(183251657)
                Sch_Storage_Eventos.Resources.Mappings.Caption = Global.y.a(182992107)
                Sch_Storage_Eventos.Resources.Mappings.Image = Global.y.a(182992117)

            End With

            Dim Dt_Appointments As New DataTable
            With Dt_Appointments
                .Columns.Add(Global.y.a(183251657))
                .Columns.Add(Global.y.a(183251576))
                .Columns.Add(Global.y.a(183421346), GetType(Date))
                .Columns.Add(Global.y.a(183421358), GetType(Date))
                .Columns.Add(Global.y.a(183395656))

                ' Times are relative to Now, so the samples always straddle or follow the current
                ' moment: two hours either side, two days either side, and one to four days ahead.
                .Rows.Add(1, Global.y.a(182992178), Now.AddHours(-2), Now.AddHours(2), 1)
                .Rows.Add(2, Global.y.a(182992139), Now.AddDays(-2), Now.AddDays(2), 2)
                .Rows.Add(3, Global.y.a(182992224), Now.AddDays(1), Now.AddDays(4), 3)

                Sch_Storage_Eventos.Appointments.Mappings.AppointmentId = Global.y.a(183251657)
                Sch_Storage_Eventos.Appointments.Mappings.Subject = Global.y.a(183251576)
                Sch_Storage_Eventos.Appointments.Mappings.Start = Global.y.a(183421346)
                Sch_Storage_Eventos.Appointments.Mappings.[End] = Global.y.a(183421358)
                Sch_Storage_Eventos.Appointments.Mappings.ResourceId = Global.y.a(183395656)

            End With

            ' Mappings are set before the data sources are assigned, so the storage reads the
            ' tables using the columns named above.
            Sch_Storage_Eventos.Resources.DataSource = Dt_Resources
            Sch_Storage_Eventos.Appointments.DataSource = Dt_Appointments

        End Sub

        ''' <summary>
        ''' Returns the value column of the first row whose key matches Mapping_, or an empty string
        ''' when the table is Nothing or has no such row.
        ''' </summary>
        Private Function GetValueFromData(ByVal Data_ As DataTable, ByVal Mapping_ As String) As String
            Dim Val_ As String = String.Empty
            If Data_ IsNot Nothing Then
                Dim pRow As DataRow() = Data_.Select(String.Format(Global.y.a(182991874), Mapping_))
                If pRow.Length > 0 Then
                    Val_ = pRow(0)(Global.y.a(183304509)).ToString()
                End If
            End If
            Return Val_
        End Function

        ''' <summary>
        ''' Checks one mapping grid and, at the first mandatory row left blank, marks the cell,
        ''' focuses the row, opens its tab and throws, so later rows are not checked.
        ''' </summary>
        Private Sub UpdateDataSourceColumnToVLSourceColumn(vGrid As GridView)
            Dim Data As DataTable = TryCast(vGrid.GridControl.DataSource, DataTable)
            If Data IsNot Nothing Then
                For Each pRow As DataRow In Data.Rows
                    Dim mandatory As Boolean = pRow(Global.y.a(183490318))
                    ' Here filled is True when a mandatory row's value is blank after trimming,
                    ' and optional rows are never flagged.
                    Dim filled As Boolean = If(mandatory, (String.IsNullOrWhiteSpace(pRow(Global.y.a(183304509)).ToString().Trim())), False)
                    If filled Then
                        pRow.SetColumnError(Global.y.a(183304509), Global.y.a(182992249))
                        ' The grid row handle is found from the row's position in the table, then
                        ' focused and selected so the user lands on it.
                        Dim RowHandle As Integer = vGrid.GetRowHandle(Data.Rows.IndexOf(pRow))
                        vGrid.ClearSelection()
                        vGrid.FocusedRowHandle = RowHandle
                        vGrid.SelectRow(RowHandle)

                        ' The grid is matched by name to the tab page that holds it, so a grid not
                        ' listed here shows the error without switching tabs.
                        Select Case vGrid.Name
                            Case GridView_Appointment_Mapping.Name
                                Ramap_tack.SelectedTabPage = LayoutControlGroup18
                            Case GridView_Apt_Status_Mapping.Name
                                Ramap_tack.SelectedTabPage = LayoutControlGroup22
                            Case GridView_Apt_Labels_Mapping.Name
                                Ramap_tack.SelectedTabPage = LayoutControlGroup27
                            Case GridView_Resource_Mapping.Name
                                Ramap_resource.SelectedTabPage = LayoutControlGroup38
                            Case GridView_Resource_Status_Mapping.Name
                                Ramap_resource.SelectedTabPage = LayoutControlGroup40
                        End Select

                        Throw New Exception(String.Format(Global.y.a(182992221), pRow(Global.y.a(183366205))))
                    End If
                Next
            End If

        End Sub

        ''' <summary>
        ''' Clears the column errors that UpdateDataSourceColumnToVLSourceColumn sets, so a later
        ''' check starts clean; GetErrors returns an array, which lets rows be cleared while
        ''' looping.
        ''' </summary>
        Private Sub Clear_Data_table_Errors(_DtSource As DataTable)

            For Each Dtrow As DataRow In _DtSource.GetErrors()
                Dtrow.ClearErrors()
            Next

        End Sub

        Private Sub LoadSchedulerData()
            Task.Factory.StartNew(Sub()
                                  End Sub)
        End Sub

        Partial Public Class SchedulerViewConfig

            Public Property ActiveViewType As SchedulerViewType
            Public Property GroupType As SchedulerGroupType
            Public Property ViewRepository As SchedulerViewRepository

        End Class

    End Class

End Namespace
