' Shows the filter conditions stored for one template in a grid and lets the user add, edit,
' delete, print, search and export them. Every grid load goes through CargarPlantillas, which
' queries CLS_TemplateFilters by the id set through Template. It runs once on the first activation
' and again after each successful save or delete. Adding and editing chain two dialogs: xEBC410011
' builds the condition from the template's fields and returns a filter string, then xEBC450012
' shows that string with a description before the CLS_TemplateFilters object is saved. Handlers
' share the inherited bEnableEvents flag as a re-entry guard, clearing it on entry and restoring
' it, the cursor and the status message in Finally.
Imports DevExpress.Utils

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing

Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrinting

Imports DevExpress.XtraBars.Ribbon


Imports DevExpress.XtraEditors.Repository

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports DevExpress.XtraGrid.Columns

Namespace eBook.Forms

    Partial Public Class xEBC440013

        Inherits eBookGeneralRibbonForm

        Public Sub New()

            InitializeComponent()

        End Sub

#Region "Campos y Propiedades"

#Region "Campos"

        ''' <summary>
        ''' Id de la Plantilla
        ''' </summary>
        Dim _TemplateId As Integer

        ''' <summary>
        ''' Permite variables de plantilla
        ''' </summary>
        Dim _AllowVariableFilters As Boolean

        ''' <summary>
        ''' Indica si usa paréntesis
        ''' </summary>
        Dim _UsarParentesis As Boolean = True

        ''' <summary>
        ''' Seccion del libro
        ''' </summary>
        Dim m_Section As String

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Shows or hides the ribbon page that holds the condition operations, so a caller can open
        ''' the form for viewing only.
        ''' </summary>
        Public WriteOnly Property ShowToolConfiguration As Boolean
            Set(value As Boolean)
                Me.OperationsRibbonPage.Visible = value
            End Set
        End Property

        ''' <summary>
        ''' Shows or hides the selection panel; write-only, so the form never reads the state back.
        ''' </summary>
        Public WriteOnly Property ShowSelectionPanel As Boolean
            Set(value As Boolean)
                Me.SelectionPanelControl.Visible = value
            End Set
        End Property

        ''' <summary>
        ''' Id de la [seleccionada (-1)] / [Nueva (0)]
        ''' </summary>
        Public WriteOnly Property Template() As Integer
            Set(ByVal value As Integer)
                ' Only stored here. CargarPlantillas uses the value as given, while adding a
                ' condition uses it only when it is greater than zero and otherwise falls back to
                ' CLS_BasicHelps.TemplateHelp.
                _TemplateId = value
            End Set
        End Property

        ''' <summary>
        ''' Indica si permite variables de plantilla
        ''' </summary>
        Public Property AllowVariableFilters() As Boolean
            Get
                Return _AllowVariableFilters
            End Get
            Set(ByVal value As Boolean)
                _AllowVariableFilters = value
            End Set
        End Property

        ''' <summary>
        ''' Obtener la instancia del Filtro Seleccionado.
        ''' </summary>
        Public ReadOnly Property SelectedFilter As CLS_TemplateFilters
            Get
                ' Returns Nothing when the grid has no data source or no focused row, so callers
                ' must check for Nothing before using the result.
                If Not Me.FiltersGridControl.DataSource Is Nothing Then
                    If Not Me.FiltersGridView.GetFocusedRow Is Nothing Then
                        Return CType(Me.FiltersGridView.GetFocusedRow, CLS_TemplateFilters)
                    End If
                End If
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Passed to the filter builder dialog when adding or editing; it starts as True.
        ''' </summary>
        Public Property UseBrackets As Boolean
            Get
                Return _UsarParentesis
            End Get
            Set(ByVal value As Boolean)
                _UsarParentesis = value
            End Set
        End Property

        ''' <summary>
        ''' Passed to GetFixedFields and getTemplateFields_SimpleHelp when adding a condition, so it
        ''' selects which fields the builder offers. Editing passes an empty section instead.
        ''' </summary>
        Public Property Sect As String
            Get
                Return Me.m_Section
            End Get
            Set(value As String)
                m_Section = value
            End Set
        End Property

#End Region

#End Region

#Region "DevExpress eDbContract Control Events"

        ''' <summary>
        ''' Inicia la ventana cargando las condiciones de la plantilla
        ''' </summary>
        Private Sub eBookGeneralRibbonForm_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

            ' bStart makes the load run only on the first activation; later activations, such as
            ' returning from a child dialog, skip it.
            If Me.bStart Then

                Me.bStart = False

                ' If another handler already holds the guard, the first load is skipped, and
                ' because bStart is already False it will not be retried.
                If Me.bEnableEvents Then

                    Me.bEnableEvents = False 'Control para evitar eventos Múltiples 

                    Me.Cursor = Windows.Forms.Cursors.WaitCursor

                    Me.FormNameBarStaticItem.Caption = Me.Name
                    Me.FiltersGridView.ShowFindPanel()

                    Try
                        ' Errors inside CargarPlantillas are shown there, so this Catch only sees
                        ' failures raised outside that method.
                        Me.CargarPlantillas()
                    Catch ex As Exception
                        Windows.Forms.MessageBox.Show(String.Format("Se produjo un error al iniciar la ventana de Configuración de Plantillas: {0}", ex.Message))
                    Finally
                        'Regresa el proceso en ejecución del sistema a vacío
                        Me.SetProgramMessage(String.Empty)
                        'Controla el múltiple agregar de  Manejadores de Eventos
                        Me.bEnableEvents = True
                        Me.Cursor = Windows.Forms.Cursors.Default
                    End Try

                End If

            End If

        End Sub

        ''' <summary>
        ''' Closes without setting DialogResult, so a caller using ShowDialog gets Cancel rather
        ''' than the OK set by the accept button.
        ''' </summary>
        Private Sub bt_Close(sender As Object, e As EventArgs) Handles CloseSimpleButton.Click
            Me.Close()
        End Sub

        ''' <summary>
        ''' Agregar una nueva condición a la plantilla
        ''' </summary>
        Private Sub AddFilter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddFilterBarButtonItem.ItemClick

            ' The guard stops a second click, or a double-click on the grid, from opening the
            ' dialogs again while this handler still runs.
            If Me.bEnableEvents Then

                Me.bEnableEvents = False 'Control para evitar eventos Múltiples 

                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try

                    ' Shadows the field of the same name; from here on the unqualified name is the
                    ' local id, and Me._TemplateId is the form's id.
                    Dim _TemplateId As Integer = 0

                    ' Example: with the form's id at 0, the id comes from
                    ' CLS_BasicHelps.TemplateHelp. If that is also 0 or less, nothing opens and no
                    ' message is shown.
                    If Me._TemplateId > 0 Then
                        _TemplateId = Me._TemplateId
                    Else
                        _TemplateId = CLS_BasicHelps.TemplateHelp
                    End If


                    'Si hay una plantilla Seleccionada
                    If _TemplateId > 0 Then

                        ' The Using block disposes the builder dialog after its FiltersControl has
                        ' been read further down for the filter collection.
                        Using filterForm As New xEBC410011

                            With filterForm

                                .AllowVariableFilters = _AllowVariableFilters

                                ' The fixed book fields for the section are combined with the
                                ' template's own fields, then ordered by tab index so the builder
                                ' lists them in form order.
                                .Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(New CLS_Book().GetFixedFields(Me.Sect) +
                                                                                             CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(_TemplateId, Me.Sect))

                                .UseBrackets = Me.UseBrackets

                                ' Cancelling the builder ends the handler with nothing saved.
                                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                                    ' The string is trimmed before the emptiness test, so a result
                                    ' of only spaces counts as no condition and shows the message
                                    ' below.
                                    Dim filter As String = .FilterString.Trim

                                    If Not String.IsNullOrEmpty(filter) Then

                                        ' The second dialog shows the generated text in an
                                        ' editable memo and asks for a description; the object is
                                        ' built only when it returns OK.
                                        Using creatorForm As New xEBC450012

                                            With creatorForm
                                                .DXMemoEdit1.Text = filter.Trim
                                                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                                                    Dim _FilterDescription As String = .DXTextEdit1.Text.Trim

                                                    Dim _NewTemplateFilter As New CLS_TemplateFilters

                                                    _NewTemplateFilter.FilterDescription = _FilterDescription.Trim
                                                    _NewTemplateFilter.FilterSelection = creatorForm.DXMemoEdit1.Text.Trim
                                                    ' ModifiedQuery records whether the user changed the
                                                    ' generated text, comparing both after trimming and
                                                    ' upper-casing. Example: builder output "A = 1" and
                                                    ' memo "a = 1 " compare equal, so it is False.
                                                    _NewTemplateFilter.ModifiedQuery = IIf(filter.Trim.ToUpper <> creatorForm.DXMemoEdit1.Text.Trim.ToUpper, True, False)

                                                    _NewTemplateFilter.TemplateId = _TemplateId

                                                    ' The structured conditions come from the builder's
                                                    ' controls, not from the memo text, so manual edits
                                                    ' in the memo are kept only in FilterSelection.
                                                    _NewTemplateFilter.FilterCollection = filterForm.FiltersControl.ConvertFiltersToLogic()

                                                    Try

                                                        ' A result of zero or more counts as saved; a
                                                        ' negative result leaves the grid unchanged and
                                                        ' shows no message.
                                                        If _NewTemplateFilter.Save >= 0 Then

                                                            'Refrescar el GridView
                                                            Me.CargarPlantillas()

                                                            Windows.Forms.MessageBox.Show("La condición se guardó correctamente.")

                                                        End If

                                                    Catch ex As Exception
                                                        Windows.Forms.MessageBox.Show(ex.Message)
                                                    End Try

                                                End If

                                            End With

                                        End Using

                                    Else

                                        Windows.Forms.MessageBox.Show("Debe definir al menos una condición.")

                                    End If

                                End If

                            End With


                        End Using

                    End If

                Catch ex As Exception 'Si se produce un error
                    Windows.Forms.MessageBox.Show(String.Format("Se produjo un error al agregar la condición: {0}", ex.Message))
                Finally
                    'Regresa el proceso en ejecución del sistema a vacío
                    Me.SetProgramMessage(String.Empty)
                    'Controla el múltiple agregar de  Manejadores de Eventos
                    Me.bEnableEvents = True
                    Me.Cursor = Windows.Forms.Cursors.Default
                End Try

            End If

        End Sub

        ''' <summary>
        ''' Eliminar Condición
        ''' </summary>
        Private Sub bt_BorrarPlantilla(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteFilterBarButtonItem.ItemClick

            ' Same re-entry guard as adding, restored in Finally whatever happens.
            If Me.bEnableEvents Then

                Me.bEnableEvents = False 'Control para evitar eventos Múltiples 
                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try
                    ' With no focused row the handler does nothing and shows no message.
                    If Not Me.FiltersGridView.GetFocusedRow Is Nothing Then

                        Dim _TemplateFilter As CLS_TemplateFilters = CType(Me.FiltersGridView.GetFocusedRow, CLS_TemplateFilters)

                        ' The user must confirm with Yes; any other answer leaves the condition
                        ' untouched.
                        If Windows.Forms.MessageBox.Show(String.Format("¿Desea eliminar la condición {0}?", _TemplateFilter.FilterDescription), "Eliminar Condición", _
                                MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                            Dim _TemplateFilterCopy As CLS_TemplateFilters = _TemplateFilter

                            ' Deletion is signalled to Save by negating FilterId. Example: id 12
                            ' is sent as -12; if Save returns a negative value or throws, the id
                            ' is negated back to 12 so the grid row keeps its real id.
                            With _TemplateFilterCopy
                                'Marca la condición como eliminada
                                .FilterId = .FilterId * -1
                                Try
                                    ' On success the grid is reloaded from storage, which replaces
                                    ' the row whose id was negated.
                                    If _TemplateFilterCopy.Save() >= 0 Then
                                        Me.CargarPlantillas()
                                        Windows.Forms.MessageBox.Show("La condición se eliminó correctamente.", "Configurar Plantilla", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                                    Else
                                        ' Restores the original sign after a save that reported
                                        ' failure.
                                        .FilterId = .FilterId * -1
                                    End If
                                Catch ex As Exception
                                    ' Restores the original sign before showing the error, so a
                                    ' retry negates from the positive id again.
                                    .FilterId = .FilterId * -1
                                    Windows.Forms.MessageBox.Show(ex.Message)
                                End Try
                            End With

                        End If

                    End If

                Catch ex As Exception 'Si se produce un error
                    Windows.Forms.MessageBox.Show(String.Format("Se produjo un error al eliminar la condición: {0}", ex.Message))
                Finally
                    'Regresa el proceso en ejecución del sistema a vacío
                    Me.SetProgramMessage(String.Empty)
                    'Controla el múltiple agregar de  Manejadores de Eventos
                    Me.bEnableEvents = True
                    Me.Cursor = Windows.Forms.Cursors.Default
                End Try

            End If

        End Sub

        ''' <summary>
        ''' Editar Condiciones
        ''' </summary>
        Private Sub bt_EditFilters(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditFiltersBarButtonItem.ItemClick

            ' Also reached from a double-click on the grid through PerformClick, so both paths
            ' share this guard.
            If Me.bEnableEvents Then

                Me.bEnableEvents = False 'Control para evitar eventos Múltiples 

                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try

                    If Not Me.FiltersGridView.GetFocusedRow Is Nothing Then

                        Dim _TemplateFilter As CLS_TemplateFilters = CType(Me.FiltersGridView.GetFocusedRow, CLS_TemplateFilters)

                        If Not _TemplateFilter Is Nothing Then

                            Using filterForm As New xEBC410011

                                With filterForm

                                    .AllowVariableFilters = _AllowVariableFilters

                                    ' Builds the field list like adding, but uses the focused
                                    ' condition's own template id and an empty section.
                                    .Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(New CLS_Book().GetFixedFields(String.Empty) +
                                                                                                 CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(_TemplateFilter.TemplateId, String.Empty))

                                    .UseBrackets = Me.UseBrackets

                                    ' The builder is rebuilt from the saved details: one filter
                                    ' control per detail, added to the builder's scrollable
                                    ' container before the dialog opens.
                                    If Not _TemplateFilter.FilterCollection Is Nothing Then

                                        If _TemplateFilter.FilterCollection.Count > 0 Then

                                            ' Running number given to each rebuilt control as
                                            ' FilterId; it follows the numeric suffix of the
                                            ' variable names.
                                            Dim _LastIndex As Integer = 0

                                            For Each _templateFilterDetail As CLS_TemplateFilters_Detail In _TemplateFilter.FilterCollection

                                                Dim _FilterCollectionDetail As CLS_TemplateFilters_Detail = _templateFilterDetail

                                                If Not _FilterCollectionDetail Is Nothing Then

                                                    ' Mid takes the name from its sixth character on.
                                                    ' Example: "ABCDE3" yields "3", so _LastIndex
                                                    ' becomes 3; names of five characters or fewer, or
                                                    ' with a non-numeric tail, keep the running value.
                                                    If Not String.IsNullOrEmpty(Mid(_FilterCollectionDetail.VariableName, 6)) AndAlso IsNumeric(Mid(_FilterCollectionDetail.VariableName, 6)) Then

                                                        _LastIndex = CInt(Mid(_FilterCollectionDetail.VariableName, 6))

                                                    End If

                                                    Dim filterControl As New BuildFilterXtraUserControl

                                                    With filterControl

                                                        .FieldName = _FilterCollectionDetail.FieldName
                                                        .FieldDescription = _FilterCollectionDetail.FieldDescription
                                                        .SectionType = _FilterCollectionDetail.SectionType
                                                        .FieldType = _FilterCollectionDetail.FieldBookType.Trim.ToUpper
                                                        .FilterName = _FilterCollectionDetail.VariableName
                                                        ' Example: details named "ABCDE3" then "XY" get
                                                        ' FilterId 3 and then 4, because the counter is
                                                        ' incremented after each control and the second name
                                                        ' has no numeric suffix.
                                                        .FilterId = _LastIndex

                                                        .FilterUnionComboBoxEdit.Text = _FilterCollectionDetail.Concatena.Trim.ToUpper
                                                        .AskFilterCheckEdit.Checked = _FilterCollectionDetail.Ask
                                                        .ObligatorioCheckEdit.Checked = _FilterCollectionDetail.Obligatorio
                                                        .FieldNameTextEdit.Text = _FilterCollectionDetail.FieldName
                                                        .EnvironmentVariablesComboBoxEdit.EditValue = _FilterCollectionDetail.EnvironmentVariable
                                                        .OperatorLookUpEdit.EditValue = _FilterCollectionDetail.[Operator]

                                                        ' Date fields with a value that parses as a date go
                                                        ' to the date editor; every other case, including a
                                                        ' date field with an unparsable value, goes to the
                                                        ' text editor.
                                                        If _FilterCollectionDetail.FieldBookType.Trim.ToUpper = "FECHA" AndAlso IsDate(_FilterCollectionDetail.DefValue) Then
                                                            .FilterValueDateEdit.EditValue = _FilterCollectionDetail.DefValue
                                                        Else
                                                            .FilterValueTextEdit.Text = _FilterCollectionDetail.DefValue.Trim
                                                        End If

                                                        .FieldHelpId = _FilterCollectionDetail.FieldHelpId
                                                        ' The ask option is shown only when the form allows
                                                        ' variable filters.
                                                        .DisplayAskCheckEdit = _AllowVariableFilters
                                                        .ShowRemoveControlButton = True
                                                        ' AddControl places the control inside the builder's
                                                        ' scrollable container; ArrangeFilters below lays
                                                        ' them out after all are added.
                                                        .AddControl(filterForm.FiltersControl.FilterContainerXtraScrollableControl)

                                                        _LastIndex += 1

                                                    End With

                                                End If

                                            Next

                                            ' Called once after the loop rather than per control,
                                            ' and only when at least one detail existed.
                                            filterForm.FiltersControl.ArrangeFilters()

                                        End If

                                    End If

                                    If .ShowDialog = Windows.Forms.DialogResult.OK Then

                                        Dim filter As String = .FilterString.Trim

                                        If Not String.IsNullOrEmpty(filter) Then

                                            Using creatorForm As New xEBC450012

                                                With creatorForm
                                                    .DXMemoEdit1.Text = filter.Trim
                                                    ' Unlike adding, both the memo and the description
                                                    ' are read-only, so this dialog only confirms the
                                                    ' rebuilt condition.
                                                    .DXMemoEdit1.Properties.ReadOnly = True

                                                    .DXTextEdit1.Text = _TemplateFilter.FilterDescription

                                                    .DXTextEdit1.Properties.ReadOnly = True

                                                    ' The focused object itself is updated, so the grid
                                                    ' row shows the new values even before the reload
                                                    ' that follows a successful save.
                                                    If .ShowDialog = Windows.Forms.DialogResult.OK Then

                                                        With _TemplateFilter
                                                            .FilterDescription = creatorForm.DXTextEdit1.Text.Trim
                                                            .FilterSelection = creatorForm.DXMemoEdit1.Text.Trim
                                                            ' Uses the same trimmed, upper-cased comparison as
                                                            ' adding to set ModifiedQuery.
                                                            .ModifiedQuery = IIf(filter.Trim.ToUpper <> creatorForm.DXMemoEdit1.Text.Trim.ToUpper, True, False)
                                                            .FilterCollection = filterForm.FiltersControl.ConvertFiltersToLogic()

                                                            Try

                                                                ' Same success rule as adding: zero or more reloads
                                                                ' the grid and confirms; a negative result shows
                                                                ' nothing, and the changed values stay on the row
                                                                ' object until the next reload.
                                                                If _TemplateFilter.Save >= 0 Then
                                                                    'Actualiza el GridView
                                                                    Me.CargarPlantillas()
                                                                    Windows.Forms.MessageBox.Show("La condición se guardó correctamente.", "Configurar Plantilla", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                                                                End If

                                                            Catch ex As Exception
                                                                Windows.Forms.MessageBox.Show(ex.Message)
                                                            End Try

                                                        End With

                                                    End If

                                                End With

                                            End Using

                                        Else

                                            Windows.Forms.MessageBox.Show("Debe definir al menos una condición.")

                                        End If

                                    End If

                                End With

                            End Using

                        End If


                    End If

                Catch ex As Exception 'Si se produce un error
                    Windows.Forms.MessageBox.Show(String.Format("Se produjo un error al editar las condiciones: {0}", ex.Message))
                Finally
                    'Regresa el proceso en ejecución del sistema a vacío
                    Me.SetProgramMessage(String.Empty)
                    'Controla el múltiple agregar de  Manejadores de Eventos
                    Me.bEnableEvents = True
                    Me.Cursor = Windows.Forms.Cursors.Default
                End Try
            End If

        End Sub

        ''' <summary>
        ''' Sets OK before closing so a caller using ShowDialog can tell acceptance from the close
        ''' button.
        ''' </summary>
        Private Sub bt_ClickOkButton(ByVal sender As Object, ByVal e As EventArgs) Handles AcceptSimpleButton.Click
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub

        Private Sub FiltersGridControl_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltersGridControl.DoubleClick
            ' Routes the double-click through the edit button, so editing always runs through one
            ' handler and its guard.
            Me.EditFiltersBarButtonItem.PerformClick()
        End Sub

        Private Sub bt_Print(sender As Object, e As ItemClickEventArgs) Handles PrintBarButtonItem.ItemClick
            ' Unlike the other handlers, this one does not change the cursor; only the guard and
            ' the status message are set and restored.
            If Me.bEnableEvents Then
                Try
                    Me.bEnableEvents = False 'Control para evitar eventos Múltiples 
                    Me.SetProgramMessage("Iniciando búsqueda en el libro electrónico...")
                    ' The preview reflects the grid's current view, including any find panel
                    ' filter.
                    Me.FiltersGridView.ShowPrintPreview()
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(ex.Message, "Imprimir Selección", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                Finally
                    Me.bEnableEvents = True 'Control para evitar eventos Múltiples    
                    Me.SetProgramMessage(String.Empty)
                End Try
            End If
        End Sub

        Private Sub bt_Find(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
            Me.FiltersGridView.ShowFindPanel()
        End Sub

        Private Sub bt_ExportExcel(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick

            ' The guard stops a second export from starting while the first runs.
            If Me.bEnableEvents Then

                Me.bEnableEvents = False 'Control para evitar eventos Múltiples 
                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try
                    Me.SetProgramMessage("Exportando a Excel...")
                    ' Exports the grid control as displayed and opens the resulting file; errors
                    ' are caught below and shown with the export prefix.
                    Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.FiltersGridControl)
                Catch ex As Exception
                    Windows.Forms.MessageBox.Show(String.Format("Error al exportar a Excel: {0}", ex.Message))
                Finally
                    'Regresa el proceso en ejecución del sistema a vacío
                    Me.SetProgramMessage(String.Empty)
                    'Controla el múltiple agregar de  Manejadores de Eventos
                    Me.bEnableEvents = True
                    Me.Cursor = Windows.Forms.Cursors.Default
                End Try

            End If

        End Sub

#End Region

#Region "Methods"

        ''' <summary>
        ''' Cargar las condiciones de la plantilla
        ''' </summary>
        Private Sub CargarPlantillas()

            Try

                ' The status message set here is cleared by the calling handler's Finally, not by
                ' this method.
                Me.SetProgramMessage("Cargando Plantillas...")

                ' A query object carrying only the template id; FindBy is given this object as its
                ' search criteria.
                Dim TemplateFilter As New CLS_TemplateFilters

                With TemplateFilter
                    .TemplateId = Me._TemplateId
                End With

                ' Replacing the data source rebuilds the rows, so the focused row and any unsaved
                ' row changes are lost; BestFitColumns then sizes the columns to the new data.
                Me.FiltersGridControl.DataSource = CLS_TemplateFilters.FindBy(TemplateFilter)

                Me.FiltersGridView.BestFitColumns()

            Catch ex As Exception
                ' Errors are handled here and not rethrown, so callers carry on with the grid left
                ' as it was before the failed load.
                Windows.Forms.MessageBox.Show("Se produjo el siguiente error al cargar las plantillas:" + ex.Message)
            End Try

        End Sub

#End Region

    End Class

End Namespace
