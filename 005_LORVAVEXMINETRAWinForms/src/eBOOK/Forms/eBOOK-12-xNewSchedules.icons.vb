' Handles the events for the schedule settings in this form. It filters a grid-hosted lookup popup
' by the data type of the focused row, and shows or hides layout groups and items from combo
' selections. When a template lookup changes, it builds a field list and pushes it into the
' matching lookup or grid repository item, then turns grid format rules on or off. The selected
' template ID is kept in the lookup's Tag. Fixed fields come from _eBook, so _eBook must be set
' before a template with a positive ID is chosen.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.Helpers

Namespace eBOOK.Forms
    Partial Public Class xEBD620010
        Inherits eBookGeneralRibbonForm

        Private _comboBoxEdit As ComboBoxEdit
        Private _layoutControlItem As LayoutControlItem
        ''' <summary>
        ''' Supplies the fixed template fields that are merged into every field list built when a
        ''' template is selected.
        ''' </summary>
        Private _eBook As CLS_Book

        ''' <summary>
        ''' Limits the popup rows of a lookup editor used inside a grid to items whose F() value has
        ''' the CLR type named in the focused row's DataType column. For example, a row whose
        ''' DataType is Int32 yields the criteria TypeOf(Cast(F(), 'System.Object'),
        ''' 'System.Int32').
        ''' </summary>
        Private Sub _LookUpEditFilterPopup(sender As Object, e As DevExpress.XtraEditors.Controls.PopupFilterEventArgs)
            Try
                Dim textEdit As LookUpEdit = TryCast(sender, LookUpEdit)
                If textEdit Is Nothing Then Return
                ' The editor's Parent is the grid only while it runs as the grid's in-place
                ' editor, so a standalone lookup leaves the popup unfiltered.
                Dim grid As DevExpress.XtraGrid.GridControl = TryCast(textEdit.Parent, DevExpress.XtraGrid.GridControl)
                If grid Is Nothing Then Return
                Dim view As GridView = TryCast(grid.Views(0), GridView)
                If view Is Nothing Then Return
                Dim currentRow As DataRow = view.GetFocusedDataRow
                ' Rows from a table without a DataType column keep the default popup criteria.
                If Not currentRow.Table.Columns.Contains("DataType") Then Return
                Dim pColumnType As System.Type = CType(currentRow("DataType"), System.Type)
                Dim pFilter As String = String.Empty
                ' Types are matched by short Name, not full name, so only Date, Integer, Boolean,
                ' String and Image match exactly. A Type named Bitmap would not match the Image
                ' case and would leave pFilter empty.
                Select Case pColumnType.Name
                    Case GetType(Date).Name
                        pFilter = "TypeOf(Cast(F(), 'System.Object'), 'System.DateTime')"
                    Case GetType(Integer).Name
                        pFilter = "TypeOf(Cast(F(), 'System.Object'), 'System.Int32')"
                    Case GetType(Boolean).Name
                        pFilter = "TypeOf(Cast(F(), 'System.Object'), 'System.Boolean')"
                    Case GetType(String).Name
                        pFilter = "TypeOf(Cast(F(), 'System.Object'), 'System.String')"
                    ' Image columns are matched against byte-array values, so the popup lists
                    ' items that hold raw bytes.
                    Case GetType(Image).Name
                        pFilter = "TypeOf(Cast(F(), 'System.Object'), 'System.Byte[]')"
                End Select
                e.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse(pFilter)
            Catch ex As Exception
                ' On any failure the popup filter is removed, so every item shows, and the message
                ' goes only to the console.
                e.Criteria = Nothing
                Console.WriteLine(String.Format("EROR : [_LookUpEditFilterPopup]! >>>>> Details {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Serves two combos, each tied to its own pair of layout groups. Both groups are hidden
        ''' first, then index 0 shows the description group and index 2 shows the code group. Index
        ''' 1 or any other index leaves both hidden. For example, cbModeMD5 at index 2 shows only
        ''' LayoutBygFields.
        ''' </summary>
        Private Sub cbTypes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
            Try
                Dim cbTemp As ComboBoxEdit = CType(sender, ComboBoxEdit)
                Dim cbTypes As ComboBoxEdit = TryCast(cbTemp, ComboBoxEdit)
                Dim pLayoutCode As LayoutControlGroup = Nothing
                Dim pLayoutDescription As LayoutControlGroup = Nothing
                If cbTypes.Equals(Me.cbModeAutoNumber) Then
                    pLayoutCode = Me.LayoutByAutoNumber
                    pLayoutDescription = Me.LayoutByAutoNumber1
                ElseIf cbTypes.Equals(Me.cbModeMD5) Then
                    pLayoutCode = Me.LayoutBygFields
                    pLayoutDescription = Me.LayoutBygFields1
                End If
                ' A sender that is neither combo returns here without touching the layout.
                If pLayoutCode Is Nothing OrElse pLayoutDescription Is Nothing Then Return
                ' BeginUpdate and EndUpdate batch the hide-then-show changes into a single
                ' relayout.
                Me.LayoutControl1.BeginUpdate()
                pLayoutCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                pLayoutDescription.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Select Case cbTypes.SelectedIndex
                    Case 0
                        pLayoutDescription.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Case 2
                        pLayoutCode.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End Select
                Me.LayoutControl1.EndUpdate()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error! {0}", ex.Message), "Cambio Layout", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        ''' <summary>
        ''' Works like cbTypes_SelectedIndexChanged for the two recurrence combos. Index 1 shows the
        ''' single-value item, and indexes 2 to 5 show the description item. Index 0 or any higher
        ''' index leaves both items hidden.
        ''' </summary>
        Private Sub cbRecurrence_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
            Try
                Dim cbTemp As ComboBoxEdit = CType(sender, ComboBoxEdit)
                Dim cbType As ComboBoxEdit = TryCast(cbTemp, ComboBoxEdit)
                Dim pLayoutSingle As LayoutControlItem = Nothing
                Dim pLayoutDescription As LayoutControlItem = Nothing
                If cbType.Equals(Me.cbRecurrenceSingle) Then
                    pLayoutSingle = Me.LayoutControlItem46
                    pLayoutDescription = Me.LayoutControlItem47
                ElseIf cbType.Equals(Me.cbRecurrenceConstant) Then
                    pLayoutSingle = Me.LayoutControlItem52
                    pLayoutDescription = Me.LayoutControlItem53
                End If
                If pLayoutSingle Is Nothing OrElse pLayoutDescription Is Nothing Then Return
                Me.LayoutControl1.BeginUpdate()
                pLayoutSingle.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                pLayoutDescription.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Select Case cbType.SelectedIndex
                    Case 1
                        pLayoutSingle.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Case 2, 3, 4, 5
                        ' The combo index is cast straight to eIntervalType, so the combo's item
                        ' order must match the enum's numeric values. For example, index 3 becomes
                        ' enum value 3, and the caption shows that member's description text.
                        Dim pIntervalType As CLS_eSchedulesConfig_Info.eIntervalType = CType(cbType.SelectedIndex, CLS_eSchedulesConfig_Info.eIntervalType)
                        pLayoutDescription.Text = LORVAVEX.EVRERA.Funciones.GetEnumDescription(pIntervalType)
                        pLayoutDescription.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Case Else
                        'No more actions to do here
                End Select
                Me.LayoutControl1.EndUpdate()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error! {0}", ex.Message), "Cambio Layout", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        ''' <summary>
        ''' Runs when a template or column lookup changes. It finds the selected template ID, builds
        ''' the field list for that template and hands it to the dependent editor chosen by the
        ''' sender. It then resets captions and format rules when the lookup was cleared.
        ''' </summary>
        Private Sub _LookUpEditChangeValueEventHandler(sender As System.Object, e As System.EventArgs)
            Try
                Dim textEdit As LookUpEdit = CType(sender, LookUpEdit)
                Dim pFieldsForEdit As New CLS_Template_Field_Collection
                Dim arrRows As DataRowView = CType(textEdit.GetSelectedDataRow(), DataRowView)
                Dim pID As Integer = 0

                ' Any failure while reading the ID is swallowed, so pID stays 0 and the dependent
                ' editors get an empty field list.
                Try
                    If textEdit.EditValue IsNot Nothing AndAlso textEdit.Properties.DataSource IsNot Nothing Then
                        Dim dt As DataTable = TryCast(textEdit.Properties.DataSource, DataTable)
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            ' EditValue is placed unquoted into the filter, so with EditValue 5
                            ' the expression is "[ID] = 5", and the value must be numeric text.
                            Dim selectedRow() As DataRow = dt.Select(String.Format("[ID] = {0}", textEdit.EditValue.ToString))
                            ' Length is used as a Boolean here: any nonzero count is True, so only
                            ' a non-empty match reads the ID.
                            If selectedRow IsNot Nothing AndAlso selectedRow.Length Then
                                ' The ID is read from the ID column of the first matching row.
                                pID = Convert.ToInt32(selectedRow(0)(NameOf(Fields.eId.eTemplates.ID)))
                            End If
                        End If
                    End If
                Catch
                End Try
                'Obtemos la estructura del catalogo (Template) seleccionado
                textEdit.Tag = pID

                ' Only a positive ID loads fields. With pID 0 the list stays empty, so the
                ' dependent lookups are cleared of choices.
                If pID > 0 Then
                    Dim pEstructura As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getTemplateFields(pID, NameOf(Tables.eTemplates))
                    ' Only the five fixed fields listed below are kept, and they are added before
                    ' the template's own fields, so they come first in the list.
                    Dim pEstructuraFija As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = _eBook.GetFixedFields(NameOf(Tables.eTemplates))
                    For Each item As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In pEstructuraFija
                        Dim pColumnName As String = item.FieldName
                        Select Case pColumnName
                            Case NameOf(Fields.eId.eTemplates.ID) _
                                , NameOf(Fields.eId.eTemplates.Name) _
                                , NameOf(Fields.eId.eTemplates.Type) _
                                , NameOf(Fields.eId.eTemplates.fCreation) _
                                , NameOf(Fields.eId.eTemplates.fLastModification)
                                pFieldsForEdit.Add(item)
                            Case Else
                                'No more actiosn to perform here
                        End Select
                    Next
                    For Each item As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In pEstructura
                        pFieldsForEdit.Add(item)
                    Next
                End If

                ' For the two template lookups the dependent value is cleared before its source is
                ' replaced, so it cannot keep a field from the previous template. Column lookups
                ' instead pass their grid's table and the new list to LookupEditScheduleChange,
                ' then rebind the grid's repository item.
                If textEdit.Equals(Me.luTemplateType) Then
                    Me.luActivityColumnType.EditValue = Nothing
                    Me.luActivityColumnType.Properties.DataSource = pFieldsForEdit
                ElseIf textEdit.Equals(Me.luTimeLineTemplateType) Then
                    Me.luTimeLineRecurrenceDefault.EditValue = Nothing
                    Me.luTimeLineRecurrenceDefault.Properties.DataSource = pFieldsForEdit
                ElseIf textEdit.Equals(Me.luActivityColumnStatus) Then
                    Me.LookupEditScheduleChange(TryCast(Me.gcActivityStatus.DataSource, DataTable), pFieldsForEdit)
                    Me.riActivityColumnStatus.DataSource = pFieldsForEdit
                ElseIf textEdit.Equals(Me.cbActivityColumnProgress) Then
                    Me.LookupEditScheduleChange(TryCast(Me.gcActivityProgress.DataSource, DataTable), pFieldsForEdit)
                    Me.riActivityColumnProgress.DataSource = pFieldsForEdit
                ElseIf textEdit.Equals(Me.cbActivityColumnQuality) Then
                    Me.LookupEditScheduleChange(TryCast(Me.gcActivityQuality.DataSource, DataTable), pFieldsForEdit)
                    Me.riActivityColumnQuality.DataSource = pFieldsForEdit
                ElseIf textEdit.Equals(Me.cbTimeLineStatus) Then
                    Me.LookupEditScheduleChange(TryCast(Me.gcTimeLineStatus.DataSource, DataTable), pFieldsForEdit)
                    Me.riTimeLineStatus.DataSource = pFieldsForEdit
                ElseIf textEdit.Equals(Me.cbTimeLineProgress) Then
                    Me.LookupEditScheduleChange(TryCast(Me.gcTimeLineProgress.DataSource, DataTable), pFieldsForEdit)
                    Me.riTimeLineProgress.DataSource = pFieldsForEdit
                Else
                    'No more actiosn to perform here
                End If

                Dim pFilterTemp As String = NameOf(pFieldsForEdit)

                ' True when the lookup was cleared, meaning EditValue is Nothing or its text is
                ' blank.
                Dim pFilterFailed As Boolean = CBool(Not (textEdit.EditValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(textEdit.EditValue.ToString)))

                ' Branches are matched by control Name, so each of these controls needs a distinct
                ' name.
                Select Case textEdit.Name
                    ' Clearing the status column returns both captions to black regular text, then
                    ' the status grid is refreshed through the one-argument overload.
                    Case Me.luActivityColumnStatus.Name
                        If pFilterFailed Then
                            Me.LayoutControlItem33.AppearanceItemCaption.ForeColor = Color.Black
                            Me.LayoutControlItem33.AppearanceItemCaption.FontStyleDelta = FontStyle.Regular
                            Me.LayoutControlItem35.AppearanceItemCaption.ForeColor = Color.Black
                            Me.LayoutControlItem35.AppearanceItemCaption.FontStyleDelta = FontStyle.Regular
                        End If
                        Me.LookupEditScheduleChange(CType(Me.gcActivityStatus.DataSource, DataTable))
                    Case Me.cbActivityColumnProgress.Name

                        ' The progress grid's format rule is found by name. When the lookup is
                        ' cleared, the rule is disabled and the grid refreshed only if the status
                        ' grid has no value for mcActividad_Estatus. Choosing a value enables the
                        ' rule again.
                        Dim pFormatRule As GridFormatRule = Me.gvActivityProgress.FormatRules.Find(Function(m) m.Name = Me.grFormatRuleActivityStatus.Name)
                        If pFormatRule IsNot Nothing Then
                            If pFilterFailed Then
                                Dim pDataSource As DataTable = TryCast(Me.gcActivityStatus.DataSource, DataTable)
                                Dim pColumnValue As String = Me.GetValueForColumn(pDataSource, CLS_Schedule_Info.mcActividad_Estatus)
                                If String.IsNullOrWhiteSpace(pColumnValue) Then
                                    pFormatRule.Enabled = False
                                    Me.LookupEditScheduleChange(CType(Me.gcActivityProgress.DataSource, DataTable))
                                End If
                            Else
                                pFormatRule.Enabled = True
                            End If
                        End If
                    Case Me.cbActivityColumnQuality.Name
                        ' Same pattern for the quality grid, checking mcActividad_Cantidad in the
                        ' activity status grid before disabling the rule.
                        Dim pFormatRule As GridFormatRule = Me.gvActivityQuality.FormatRules.Find(Function(m) m.Name = Me.frActiviryProgress.Name)
                        If pFormatRule IsNot Nothing Then
                            If pFilterFailed Then
                                Dim pDataSource As DataTable = TryCast(Me.gcActivityStatus.DataSource, DataTable)
                                Dim pColumnValue As String = Me.GetValueForColumn(pDataSource, CLS_Schedule_Info.mcActividad_Cantidad)
                                If String.IsNullOrWhiteSpace(pColumnValue) Then
                                    pFormatRule.Enabled = False
                                    Me.LookupEditScheduleChange(CType(Me.gcActivityQuality.DataSource, DataTable))
                                End If
                            Else
                                pFormatRule.Enabled = True
                            End If
                        End If
                    Case Me.cbTimeLineStatus.Name
                        ' Same pattern for the timeline status grid, checking
                        ' mcActividad_Cantidad_Calidad in the activity status grid. It also resets
                        ' LayoutControlItem30's caption style when the rule is disabled.
                        Dim pFormatRule As GridFormatRule = Me.gvTimeLineStatus.FormatRules.Find(Function(m) m.Name = Me.grFormatRuleActivityQuality.Name)
                        If pFormatRule IsNot Nothing Then
                            If pFilterFailed Then
                                Dim pDataSource As DataTable = TryCast(Me.gcActivityStatus.DataSource, DataTable)
                                Dim pColumnValue As String = Me.GetValueForColumn(pDataSource, CLS_Schedule_Info.mcActividad_Cantidad_Calidad)
                                If String.IsNullOrWhiteSpace(pColumnValue) Then
                                    pFormatRule.Enabled = False
                                    Me.LayoutControlItem30.AppearanceItemCaption.ForeColor = Color.Black
                                    Me.LayoutControlItem30.AppearanceItemCaption.FontStyleDelta = FontStyle.Regular
                                    Me.LookupEditScheduleChange(CType(Me.gcTimeLineStatus.DataSource, DataTable))
                                End If
                            Else
                                pFormatRule.Enabled = True
                            End If
                        End If
                    Case Me.cbTimeLineProgress.Name
                        Dim pFormatRule As GridFormatRule = Me.gvTimeLineProgress.FormatRules.Find(Function(m) m.Name = Me.frTimeLineStatus.Name)
                        If pFormatRule IsNot Nothing Then
                            If pFilterFailed Then
                                ' Unlike the branches above, the timeline progress branch checks
                                ' mcTimeLine_Estatus in the timeline status grid rather than the
                                ' activity status grid.
                                Dim pDataSource As DataTable = TryCast(Me.gcTimeLineStatus.DataSource, DataTable)
                                Dim pColumnValue As String = Me.GetValueForColumn(pDataSource, CLS_Schedule_Info.mcTimeLine_Estatus)
                                If String.IsNullOrWhiteSpace(pColumnValue) Then
                                    pFormatRule.Enabled = False
                                    Me.LookupEditScheduleChange(CType(Me.gcTimeLineProgress.DataSource, DataTable))
                                End If
                            Else
                                pFormatRule.Enabled = True
                            End If
                        End If
                    Case Else
                        'No more actions to do here
                End Select
            Catch ex As Exception
                MessageBox.Show(String.Format("Error! {0}", ex.Message), "Cambio Layout", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        ''' <summary>
        ''' The hours editor follows the checkbox's Checked state, not the sender's value, so it can
        ''' be enabled only while the checkbox is ticked.
        ''' </summary>
        Private Sub cbTimeLineTime_EditValueChanged(sender As System.Object, e As System.EventArgs)
            Me.dtTimeLineTimeHours.Enabled = Me.chbTimeLineTimeHours.Checked
        End Sub

        ''' <summary>
        ''' Same rule for the activity hours editor, driven by chbActiviryTimeHours.
        ''' </summary>
        Private Sub cbActivityTime_EditValueChanged(sender As System.Object, e As System.EventArgs)
            Me.dtActivityTimeHours.Enabled = Me.chbActiviryTimeHours.Checked
        End Sub

    End Class
End Namespace
