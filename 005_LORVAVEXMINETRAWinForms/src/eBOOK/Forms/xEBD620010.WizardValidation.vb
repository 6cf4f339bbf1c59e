' Validates the pages of a schedule-configuration wizard, refreshes page-caption highlighting and
' the scheduler preview when pages are shown, and opens a dialog to edit the flyout HTML text.
' Each page-validating handler acts only on forward navigation and throws an exception at the
' first failed rule. Its own Catch turns that exception into an invalid page, with the message as
' the error text and a warning icon, so the wizard stays on the page. Before each throw, focus
' moves to the editor at fault, and where needed the tab page holding it is selected first.
' SetInfoValues runs before any code reads StartDateInfo or EndDateInfo. The flyout handler uses
' the bEnableEvents flag to stop it from running again while it is already open.
#Region " Imports "

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.Data.Filtering

Imports DevExpress.XtraWizard

Imports DevExpress.XtraScheduler
Imports DevExpress.XtraSplashScreen

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

#End Region

Namespace eBOOK.Forms

    Partial Public Class xEBD620010
        Inherits eBookGeneralRibbonForm

#Region " Declarations "
        Private y As DevExpress.XtraLayout.LayoutControlItem
        Private lc As CLS_eSchedulesConfig_BAL
        Private mc As EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info
#End Region

#Region " Wizard Events "

        ''' <summary>
        ''' Checks run in a fixed order: description, description uniqueness, start info, index-2
        ''' start fields, index-2 end fields, then the date order when both types are index 0. Only
        ''' the first failure is reported, because each check throws and leaves the Try.
        ''' </summary>
        Private Sub _wizconfig_ValidatingCriteriaPage(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
            If e.Direction = Direction.Forward Then
                Try
                    'Valida Descripcion del Cronograma 
                    If String.IsNullOrWhiteSpace(teDes.Text) Then
                        teDes.Focus()
                        Throw New Exception("minetra_eBOOK_DescripcionCronogramaValido")
                    End If
                    'Validar que no existan o que sea el mismo
                    Dim _idSchedule As Integer = lc.GetId(teDes.Text.Trim)
                    If _idSchedule > 0 Then
                        ' A match is allowed only when it is the record being edited. If mc.Id is
                        ' 7, a result of 7 passes and a result of 12 fails.
                        If mc.Id <> _idSchedule Then
                            teDes.Focus()
                            Throw New Exception(String.Format("minetra_eBOOK_DescripcionCronogramaIngresadoYaContinua", teDes.Text.Trim))
                        End If
                    End If
                    'Valida Inicio del Cronograma 
                    If String.IsNullOrWhiteSpace(teStartDateInfo.Text) Then
                        teStartDateInfo.Focus()
                        Throw New Exception("minetra_eBOOK_InicioCronogramaValido")
                    End If
                    ' Only index 2 needs the dependent date, the period unit and a period count.
                    ' Every other index skips these three checks.
                    Select Case cmbStartDateType.SelectedIndex
                        Case 2
                            'Mes y Día 
                            If deDependeStartDate.EditValue Is Nothing OrElse
                               String.IsNullOrWhiteSpace(deDependeStartDate.EditValue.ToString) Then
                                deDependeStartDate.Focus()
                                Throw New Exception("minetra_eBOOK_FechaContinuaNoValida")
                            End If
                            If txtStartPeriodType.EditValue Is Nothing OrElse
                               String.IsNullOrWhiteSpace(txtStartPeriodType.EditValue.ToString) Then
                                txtStartPeriodType.Focus()
                                Throw New Exception("minetra_eBOOK_TipoUnidadMasNoValida")
                            End If
                            ' The period count must be strictly positive: 0 fails and 1 passes.
                            If spStartPeriod.Value <= 0 Then
                                spStartPeriod.Focus()
                                Throw New Exception("minetra_eBOOK_PeriodoInicioMayorCero")
                            End If
                    End Select
                    'Valida Fin del Cronograma 
                    Select Case cmbEndDateType.SelectedIndex
                        ' Applies the same three index-2 checks to the end side, with its own
                        ' message for the period count.
                        Case 2
                            'Mes y Día 
                            If deDependeEndDate.EditValue Is Nothing OrElse
                               String.IsNullOrWhiteSpace(deDependeEndDate.EditValue.ToString) Then
                                deDependeEndDate.Focus()
                                Throw New Exception("minetra_eBOOK_FechaContinuaNoValida")
                            End If
                            If txtEndPeriodType.EditValue Is Nothing OrElse
                               String.IsNullOrWhiteSpace(txtEndPeriodType.EditValue.ToString) Then
                                txtEndPeriodType.Focus()
                                Throw New Exception("minetra_eBOOK_TipoUnidadMasNoValida")
                            End If
                            If spEndPeriod.Value <= 0 Then
                                spEndPeriod.Focus()
                                Throw New Exception("minetra_eBOOK_PeriodoFinActoMayorCero")
                            End If
                    End Select
                    'Valida Ambos Calendarios 
                    If cmbStartDateType.SelectedIndex = 0 AndAlso
                       cmbEndDateType.SelectedIndex = 0 Then
                        ' Comparing the computed start and end dates happens only when both type
                        ' selectors are at index 0.
                        Dim _dtStartDate, _dtEndDate, _dtLocal As Date
                        With Me
                            ' Runs before StartDateInfo and EndDateInfo are read. The preview
                            ' handler uses the same order before calling the same date methods.
                            .SetInfoValues()
                            ' Both dates are computed from the same local date, so they share one
                            ' reference day.
                            _dtLocal = Now.Date
                            _dtStartDate = .lc.GetStartDate(_dtLocal, .mc.StartDateInfo)
                            _dtEndDate = .lc.GetEndDate(_dtLocal, .mc.EndDateInfo)
                            ' Only the date parts are compared, so a start and end on the same day
                            ' pass. A start on day 11 and an end on day 10 of the same month fail.
                            If _dtStartDate.Date > _dtEndDate.Date Then
                                ' Both dates are formatted as dd/MM/yyyy for the message.
                                Throw New Exception(String.Format("minetra_eBOOK_CalendarioNoValidoData", _
                                                                  _dtStartDate.ToString("dd/MM/yyyy"), _
                                                                  _dtEndDate.ToString("dd/MM/yyyy")))
                            End If
                        End With
                    End If
                Catch ex As Exception
                    ' Any exception in the Try lands here, including ones from GetId or the date
                    ' calls. Each one blocks the page change in the same way.
                    e.Valid = False
                    e.ErrorText = ex.Message
                    e.ErrorIconType = MessageBoxIcon.Warning
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Limits the lookup popup to rows whose EntityName is one of the two listed values.
        ''' </summary>
        Private Sub _repositoryItem_PopupFilter(sender As Object, e As DevExpress.XtraEditors.Controls.PopupFilterEventArgs)
            Try
                e.Criteria = CriteriaOperator.Parse("[EntityName] = 'DET_COMPMT_Costs' OR [EntityName] = 'DET_COMPMT_CompromisedItem'")
            Catch ex As Exception
                ' If the criteria cannot be parsed, the filter is removed so the popup still opens
                ' unfiltered. The error goes only to the console.
                e.Criteria = Nothing
                Console.WriteLine(String.Format("minetra_eBOOK_criterioValidador", ex.Message))
            End Try
        End Sub
        ''' <summary>
        ''' Shows the month, day and hour tab captions in red and bold when getFilterText returns
        ''' non-blank text. TryCast passes Nothing when the data source is not a DataTable. Errors
        ''' are written to the console and do not stop the page from showing.
        ''' </summary>
        Private Sub Validar_Wizard_Command_Month_Week_ShowView(sender As Object, e As EventArgs)
            Try
                'Para Valores MesValor
                If Not String.IsNullOrWhiteSpace(Me.getFilterText(TryCast(riFieldsLookUp.DataSource, DataTable), "Id")) Then
                    tpMonthAvl.AppearanceItemCaption.ForeColor = Color.Red
                    tpMonthAvl.AppearanceItemCaption.FontStyleDelta = FontStyle.Bold
                End If
                'Para Valores DiaSemana
                If Not String.IsNullOrWhiteSpace(Me.getFilterText(TryCast(riFieldsLookUp.DataSource, DataTable), "Id")) Then
                    tpDayAvl.AppearanceItemCaption.ForeColor = Color.Red
                    tpDayAvl.AppearanceItemCaption.FontStyleDelta = FontStyle.Bold
                End If
                'Para Valores HoraValor
                If Not String.IsNullOrWhiteSpace(Me.getFilterText(TryCast(riFieldsLookUp.DataSource, DataTable), "Id")) Then
                    tpHourAvl.AppearanceItemCaption.ForeColor = Color.Red
                    tpHourAvl.AppearanceItemCaption.FontStyleDelta = FontStyle.Bold
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("minetra_eBOOK_validadorGuardar", ex.Message))
            End Try
        End Sub
        ''' <summary>
        ''' SetInfoValues runs first. After that, the constraint entity is always required. The
        ''' filter-where and store entities are checked only when their tagged format rule exists
        ''' and is enabled.
        ''' </summary>
        Private Sub Validar_Wizard_Command_FilterEntity_Visible(sender As Object, e As WizardPageValidatingEventArgs)
            Dim _objEntityCons As DevExpress.XtraGrid.GridFormatRule
            Dim _objEntityConsStore As DevExpress.XtraGrid.GridFormatRule
            If e.Direction = Direction.Forward Then
                Try
                    Me.SetInfoValues()
                    If leEntityProperty_Constraint.EditValue Is Nothing OrElse _
                        String.IsNullOrWhiteSpace(leEntityProperty_Constraint.EditValue.ToString) Then
                        ' Selects the tab holding the editor before focusing it, so focus reaches
                        ' a visible control.
                        tgCritery.SelectedTabPage = tgp_PropertyCons
                        leEntityProperty_Constraint.Focus()
                        Throw New Exception("minetra_eBOOK_criterioEntidad")
                    End If
                    ' Reached only after the constraint entity lookup holds a value.
                    Me.PostGridViewEditor(gvPropertyConstraint)
                    'Recupera el Indice 
                    _objEntityCons = gvPropertyConstraintFilterWhere.FormatRules.Find(Function(b) b.Tag = "PROPERTY_CONSTRAINT_FILTER_WHERE")
                    If _objEntityCons IsNot Nothing Then
                        If _objEntityCons.Enabled = True Then
                            If leEntityProperty_ConstraintFilterWhere.EditValue Is Nothing OrElse _
                                String.IsNullOrWhiteSpace(leEntityProperty_ConstraintFilterWhere.EditValue.ToString) Then
                                tgCritery.SelectedTabPage = tgp_PropertyConsFilterBy
                                leEntityProperty_ConstraintFilterWhere.Focus()
                                Throw New Exception("minetra_eBOOK_criterioFiltroEntidad")
                            End If
                            Me.PostGridViewEditor(gvPropertyConstraintFilterWhere)
                        End If
                    End If
                    'Recupera el Indice 
                    _objEntityConsStore = gvPropertyConstraintFilterWhereStore.FormatRules.Find(Function(b) b.Tag = "PROPERTY_CONSTRAINT_FILTER_WHERE_STORE")
                    If _objEntityConsStore IsNot Nothing Then
                        If _objEntityConsStore.Enabled = True Then
                            If leEntityProperty_ConstraintFilterWhereStore.EditValue Is Nothing OrElse _
                                String.IsNullOrWhiteSpace(leEntityProperty_ConstraintFilterWhereStore.EditValue.ToString) Then
                                tgCritery.SelectedTabPage = tgp_PropertyConsFilter_Master
                                leEntityProperty_ConstraintFilterWhereStore.Focus()
                                Throw New Exception("minetra_eBOOK_criterioFiltroMaestro")
                            End If
                            Me.PostGridViewEditor(gvPropertyConstraintFilterWhereStore)
                        End If
                    End If
                    Me.getFilterText(riFieldsLookUp.DataSource, "Id")
                    Me.getFilterText(riFieldsLookUp.DataSource, "Id")
                    Me.getFilterText(riFieldsLookUp.DataSource, "Id")
                    Me.getFilterText(riFieldsLookUp.DataSource, "Id")
                    ' The filter-where and store lookup sources are passed to getFilterText only
                    ' when their entity editor holds a value.
                    If leEntityProperty_ConstraintFilterWhere.EditValue IsNot Nothing AndAlso _
                        Not String.IsNullOrWhiteSpace(leEntityProperty_ConstraintFilterWhere.EditValue.ToString) Then
                        Me.getFilterText(riFilterWhereFieldsLookUp.DataSource, "Id")
                        Me.getFilterText(riFilterWhereFieldsLookUp.DataSource, "Id")
                    End If
                    If leEntityProperty_ConstraintFilterWhereStore.EditValue IsNot Nothing AndAlso _
                        Not String.IsNullOrWhiteSpace(leEntityProperty_ConstraintFilterWhereStore.EditValue.ToString) Then
                        Me.getFilterText(riFilterWhereStoreFieldsLookUp.DataSource, "Id")
                        Me.getFilterText(riFilterWhereStoreFieldsLookUp.DataSource, "Id")
                    End If
                Catch ex As Exception
                    e.Valid = False
                    e.ErrorText = ex.Message
                    e.ErrorIconType = MessageBoxIcon.Warning
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Mirrors the month, week and hour caption handler for the single required-fields tab. It
        ''' checks the required lookup's DataTable and only writes errors to the console.
        ''' </summary>
        Private Sub Validar_Wizard_Command_FilterRequired_ShowView(sender As Object, e As EventArgs)
            Try
                If Not String.IsNullOrWhiteSpace(Me.getFilterText(TryCast(riRequiredFieldsLookUp.DataSource, DataTable), "Id")) Then
                    tpRequiredAvl.AppearanceItemCaption.ForeColor = Color.Red
                    tpRequiredAvl.AppearanceItemCaption.FontStyleDelta = FontStyle.Bold
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("minetra_eBOOK_validadorCriterioRequerido", ex.Message))
            End Try
        End Sub
        ''' <summary>
        ''' Unlike the filter-entity page, this page does not call SetInfoValues and never requires
        ''' an entity unconditionally. Each of its two checks runs only when its tagged format rule
        ''' exists and is enabled.
        ''' </summary>
        Private Sub Validar_Wizard_Command_FilterEntity_Require(sender As Object, e As WizardPageValidatingEventArgs)
            Dim _objEntityCons As DevExpress.XtraGrid.GridFormatRule
            If e.Direction = Direction.Forward Then
                Try
                    'Recupera el Indice 
                    _objEntityCons = gvPropertyConstraintRequired.FormatRules.Find(Function(b) b.Tag = "PROPERTY_CONSTRAINT")
                    If _objEntityCons IsNot Nothing Then
                        If _objEntityCons.Enabled = True Then
                            If leEntityProperty_ConstraintRequired.EditValue Is Nothing OrElse _
                                String.IsNullOrWhiteSpace(leEntityProperty_ConstraintRequired.EditValue.ToString) Then
                                tgCriteryRequired.SelectedTabPage = tgp_PropertyConsRequired
                                leEntityProperty_ConstraintRequired.Focus()
                                Throw New Exception("minetra_eBOOK_criterioEntidad")
                            End If
                            Me.PostGridViewEditor(gvPropertyConstraintRequired)
                        End If
                    End If
                    'Recupera el Indice 
                    Dim _objEntityConsRequired As DevExpress.XtraGrid.GridFormatRule = gvPropertyConstraintTypeRequired.FormatRules.Find(Function(b) b.Tag = "PROPERTY_CONSTRAINT_FILTER_REQUIRED")
                    If _objEntityConsRequired IsNot Nothing AndAlso _objEntityConsRequired.Enabled Then
                        If leEntityProperty_ConstraintTypeRequired.EditValue Is Nothing OrElse _
                            String.IsNullOrWhiteSpace(leEntityProperty_ConstraintTypeRequired.EditValue.ToString) Then
                            tgCriteryRequired.SelectedTabPage = tgp_PropertyConsFilterRequired
                            leEntityProperty_ConstraintTypeRequired.Focus()
                            Throw New Exception("minetra_eBOOK_criterioRequerido")
                        End If
                        Me.PostGridViewEditor(gvPropertyConstraintTypeRequired)
                    End If
                    ' The required lookup source goes to getFilterText only when an entity has
                    ' been chosen.
                    If leEntityProperty_ConstraintRequired.EditValue IsNot Nothing AndAlso _
                        Not String.IsNullOrWhiteSpace(leEntityProperty_ConstraintRequired.EditValue.ToString) Then
                        Me.getFilterText(riRequiredFieldsLookUp.DataSource, "Id")
                        Me.getFilterText(riRequiredFieldsLookUp.DataSource, "Id")
                    End If
                Catch ex As Exception
                    e.Valid = False
                    e.ErrorText = ex.Message
                    e.ErrorIconType = MessageBoxIcon.Warning
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Rebuilds the scheduler preview each time the page is shown. Only the first time, while
        ''' the property grid is still empty, does it restore the saved layout and create the view
        ''' config the grid edits. Later visits reuse that config.
        ''' </summary>
        Private Sub Validar_Wizard_Command_Scheduler_ShowView(sender As Object, e As EventArgs)
            Dim _oViewConfig As SchedulerViewConfig
            Dim _sLayoutXml As String
            Dim _dtLocal As Date
            Try
                Try
                    ' BeginUpdate is matched by EndUpdate on success or by CancelUpdate in the
                    ' inner Catch. The inner Catch then rethrows, and the outer Catch shows the
                    ' message box.
                    scPreview.BeginUpdate()
                    If pgSchedulerViewConfig.SelectedObject Is Nothing Then
                        ' The saved layout is keyed by form name, control name and the record's Id
                        ' as text.
                        _sLayoutXml = CLS_ControlsLayouts.GetLayoutXml("xEBD620010", "scPreview", CStr(mc.Id))
                        CLS_ScheduleLayout.RestoreCustomlayout(scPreview, _sLayoutXml)
                        _oViewConfig = New SchedulerViewConfig
                        ' Copies the restored scheduler settings into the config object shown in
                        ' the property grid.
                        _oViewConfig.Views = scPreview.Views
                        _oViewConfig.ActiveViewType = scPreview.ActiveViewType
                        _oViewConfig.GroupType = scPreview.GroupType
                        _oViewConfig.OptionsView = scPreview.OptionsView
                        _oViewConfig.OptionsView = scPreview.OptionsView
                        ' Clears existing bindings first, because WinForms throws when a second
                        ' binding targets a property that is already bound.
                        scPreview.DataBindings.Clear()
                        ' Binds ActiveViewType and GroupType to the config, so changes made in the
                        ' property grid reach the preview.
                        scPreview.DataBindings.Add("ActiveViewType", _oViewConfig, "ActiveViewType")
                        scPreview.DataBindings.Add("GroupType", _oViewConfig, "GroupType")
                        pgSchedulerViewConfig.SelectedObject = _oViewConfig
                    End If
                    ' Runs before the start and end info are read for the limit interval, in the
                    ' same order as the criteria validation.
                    Me.SetInfoValues()
                    scPreview.Start = Now
                    Me.LoadPreviewAppointments()
                    _dtLocal = Now.Date
                    ' Limits the preview to the range the criteria page checked, using today's
                    ' date as the reference in both places.
                    scPreview.LimitInterval.Start = lc.GetStartDate(_dtLocal, mc.StartDateInfo)
                    scPreview.LimitInterval.End = lc.GetEndDate(_dtLocal, mc.EndDateInfo)
                    scPreview.RefreshData()
                    scPreview.EndUpdate()
                Catch ex As Exception
                    scPreview.CancelUpdate()
                    Throw ex
                End Try
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al mostrar la vista previa del cronograma: {0}", ex.Message), "eBOOK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub
        ''' <summary>
        ''' Does nothing while bEnableEvents is False, which blocks re-entry during the dialog. The
        ''' flag is restored in the outer Finally, even after an error.
        ''' </summary>
        Private Sub Editar_FlyoutHtmlText_Click(sender As Object, e As EventArgs)
            Dim _oWaitManager As SplashScreenManager
            Dim _frmFlyout As xEBD640010
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    _oWaitManager = New SplashScreenManager(Me, GetType(WaitForm1), False, False)
                    Try
                        ' The wait form stays up while the dialog is built and its values are set.
                        _oWaitManager.ShowWaitForm()
                        _oWaitManager.SetWaitFormCaption("Por favor espere")
                        _oWaitManager.SetWaitFormDescription("Cargando...")
                        _frmFlyout = New xEBD640010
                        Try
                            ' Fields are assigned only when a data source exists. TryCast gives
                            ' Nothing if the source is of another type.
                            If riTemplateFields.DataSource IsNot Nothing Then
                                _frmFlyout.Fields = TryCast(riTemplateFields.DataSource, BusinessLayer.CLS_Template_Field_Collection)
                            End If
                            _frmFlyout.FlyoutHtmlText = mc.FlyoutHtmlText
                            ' Closes the wait form before the modal dialog opens, so it does not
                            ' stay over the dialog.
                            _oWaitManager.CloseWaitForm()
                            ' The edited text is written back only on OK. Cancelling leaves
                            ' mc.FlyoutHtmlText unchanged.
                            If _frmFlyout.ShowDialog() = DialogResult.OK Then
                                mc.FlyoutHtmlText = _frmFlyout.FlyoutHtmlText
                            End If
                        Finally
                            ' The nested Finally blocks dispose the dialog and then the wait
                            ' manager, whether or not the dialog succeeded.
                            CType(_frmFlyout, IDisposable).Dispose()
                        End Try
                    Finally
                        CType(_oWaitManager, IDisposable).Dispose()
                    End Try
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al editar el texto emergente: {0}", ex.Message), "eBOOK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    bEnableEvents = True
                End Try
            End If
        End Sub
#End Region

    End Class


End Namespace
