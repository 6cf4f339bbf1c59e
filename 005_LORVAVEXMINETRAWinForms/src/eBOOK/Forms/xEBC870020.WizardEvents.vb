' Event handlers and helpers for a wizard form that edits the configuration object held in
' IntegratorConfigInfo. LoadData binds the editors to that object and fills the book and schedule
' lookups, and choosing a book rebuilds the view lookup from that book's help table. Moving
' forward a page runs ValidateEntry, then saves the object and writes the returned Id back onto
' it. The subset, pages and process controls are each handed that object or its Id before they
' act, so they work against the saved record. Exceptions in the handlers are caught and shown in
' message boxes rather than propagated.
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBOOK.Forms
    Partial Public Class xEBC870020
        Inherits eBookGeneralRibbonForm

        Private y As DevExpress.XtraLayout.LayoutControlItem

#Region "Controles"

#Region "Buscar Book"

        ''' <summary>
        ''' Runs before the book value is committed, so it works from e.NewValue and e.OldValue
        ''' rather than the editor's current value. It rebuilds the view lookup for the chosen book
        ''' and enables that lookup only when a non-blank book is chosen.
        ''' </summary>
        Private Sub BookLookUpEdit_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles BookLookUpEdit.EditValueChanging
            Try
                SetProgramMessage(Global.y.a(183460687))
                If e.NewValue IsNot Nothing Then
                    If Not String.IsNullOrWhiteSpace(e.NewValue.ToString()) Then
                        ' CallByName invokes a member of a new CLS_Book by its runtime name,
                        ' passing the new book value as the argument, and casts the result to
                        ' CLS_BookInfo. Only its Id is used, to fetch the view help table; a
                        ' failed cast or lookup lands in the Catch below.
                        Dim myViewTable = CLS_View.GetSimpleHelpTable(CType(CallByName(New CLS_Book(), Global.y.a(183467687), CallType.Get, e.NewValue), CLS_BookInfo).Id)

                        With Me.ViewLookUpEdit.Properties
                            .DataSource = myViewTable
                            ' The second column of the help table serves as both the display text
                            ' and the stored value, so the table needs at least two columns.
                            .DisplayMember = myViewTable.Columns(1).ColumnName
                            .ValueMember = myViewTable.Columns(1).ColumnName
                        End With

                        'Si hubieron cambios
                        If e.OldValue IsNot Nothing Then
                            ' This runs only when an earlier book is being replaced. Hiding the
                            ' editor's second button and clearing ViewKey drops a view chosen for
                            ' the previous book, which would not belong to the new table. On a
                            ' first assignment, where OldValue is Nothing, ViewKey is kept.
                            CType(ViewLookUpEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(1).Visible = False
                            Me.IntegratorConfigInfo.ViewKey = Nothing
                        End If
                        Me.ViewLookUpEdit.Enabled = True
                    Else
                        ' A blank or whitespace book value disables the view lookup, as does a
                        ' null one below. The lookup's data source is left as it was.
                        Me.ViewLookUpEdit.Enabled = False
                    End If
                Else
                    Me.ViewLookUpEdit.Enabled = False
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183460797), ex.Message))
            Finally
                ' Clears the status text set at the start, whether or not an error occurred.
                SetProgramMessage(String.Empty)
            End Try
        End Sub

#End Region

#Region "Key press event for view code"

        ''' <summary>
        ''' Control characters such as backspace pass through, as do letters and digits. Any other
        ''' character is swallowed by setting Handled, so typing "A-1" yields "A1".
        ''' </summary>
        Private Sub CodeEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CodeEdit.KeyPress
            If Char.IsControl(e.KeyChar) Then
            ElseIf Char.IsLetterOrDigit(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End Sub

#End Region

#Region "Validación al ir al siguiente page"

        ''' <summary>
        ''' Only forward moves are checked; moving back neither validates nor saves.
        ''' </summary>
        Private Sub xtraWizard1_ValidatingWizardPage(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles WizardControl.PageValidating
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                Try
                    Cursor = Cursors.WaitCursor
                    SetProgramMessage(Global.y.a(183431250))
                    ' The result of ValidateEntry decides whether the wizard may leave the page;
                    ' False keeps the user on it.
                    e.Valid = ValidateEntry()

                    If e.Valid Then
                        SetProgramMessage(Global.y.a(183460761))
                        ' Called only once the entry is valid, ahead of the save.
                        c()
                        SetProgramMessage(Global.y.a(183460814))
                        With New CLS_IntegratorConfig_BAL
                            ' Save returns the record Id, which is written back onto
                            ' IntegratorConfigInfo. After that, ValidateEntry skips its
                            ' duplicate-code check because Id > 0, so moving forward again does
                            ' not report the config's own code as a duplicate. The process control
                            ' also reads this Id.
                            IntegratorConfigInfo.Id = .Save(IntegratorConfigInfo)
                        End With
                    End If
                Catch ex As Exception
                    ' Any exception from validation or saving blocks the page change.
                    e.Valid = False
                    'En caso de un error se muestra un mensaje
                    MessageBox.Show(String.Format(Global.y.a(183342968), ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    ' Restored in Finally so the wait cursor does not stick after an error.
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

#End Region

#Region "Buscar ViewKey"

        ''' <summary>
        ''' Only the button whose Kind equals ButtonPredefines value 2 reacts. It closes the popup,
        ''' empties the value and hides itself.
        ''' </summary>
        Private Sub ViewLookUpEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ViewLookUpEdit.ButtonClick
            Try
                If e.Button.Kind = CType(2, DevExpress.XtraEditors.Controls.ButtonPredefines) Then
                    Me.ViewLookUpEdit.ClosePopup()
                    ' The empty string passes through EditValueChanging and EditValueChanged
                    ' below, so the bound value becomes String.Empty rather than Nothing.
                    Me.ViewLookUpEdit.EditValue = String.Empty
                    e.Button.Visible = False
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183459898), ex.Message), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Private Sub ViewLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles ViewLookUpEdit.EditValueChanged
            Try
                ' The second button is visible exactly while the view value is non-blank: "V01"
                ' shows it, while "" or Nothing hides it. This matches the hiding done by the
                ' button click and by a book change.
                CType(Me.ViewLookUpEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(1).Visible = Me.ViewLookUpEdit.EditValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(Me.ViewLookUpEdit.EditValue.ToString())
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183459947), ex.Message), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' Every incoming view value is normalised to a string before it is committed. Nothing
        ''' becomes String.Empty and any other object becomes its ToString text, so an Integer 5
        ''' becomes "5". As a result the editor and its binding only receive strings.
        ''' </summary>
        Private Sub ViewLookUpEdit_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles ViewLookUpEdit.EditValueChanging
            Try
                If e.NewValue Is Nothing Then
                    e.NewValue = String.Empty
                Else
                    e.NewValue = e.NewValue.ToString()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183459926), ex.Message), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

#End Region

#Region "Integrator Subset"

        Private Sub CTRL_IntegratorSubset1_Add(sender As Object, e As EventArgs)
            ' Hands the current configuration object to the subset control before asking it to
            ' load its data.
            Me.CTRL_IntegratorSubset1.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.CTRL_IntegratorSubset1.CargarDatos()
        End Sub

        ''' <summary>
        ''' Each subset button handler first assigns the form's IntegratorConfigInfo to the control.
        ''' That way the add, delete or edit acts on the same object, including any Id set by the
        ''' last forward save.
        ''' </summary>
        Private Sub CTRL_IntegratorSubset1_AddButtonClick(sender As Object, e As EventArgs) Handles BtnAddIntegratorSubSet.Click
            Me.CTRL_IntegratorSubset1.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.CTRL_IntegratorSubset1.Agregar()
        End Sub

        Private Sub CTRL_IntegratorSubset1_Delete(sender As Object, e As EventArgs) Handles BtnDeleteIntegratorSubSet.Click
            Me.CTRL_IntegratorSubset1.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.CTRL_IntegratorSubset1.Borrar()
        End Sub

        Private Sub CTRL_IntegratorSubset1_Edit(sender As Object, e As EventArgs) Handles BtnEditIntegratorSubSet.Click
            Me.CTRL_IntegratorSubset1.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.CTRL_IntegratorSubset1.Editar()
        End Sub

#End Region

#Region "Integrator Pages"

        Private Sub CTRL_IntegratorPages1_Add(sender As Object, e As EventArgs)
            ' Same pattern as the subset handlers, for the pages control: the configuration object
            ' is reassigned before each call here, so the control does not act on an earlier
            ' reference.
            Me.CTRL_IntegratorPages1.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.CTRL_IntegratorPages1.CargarDatos()
        End Sub

        Private Sub CTRL_IntegratorPages1_AddButtonClick(sender As Object, e As EventArgs) Handles BtnAddParamterIntegrator.Click
            Me.CTRL_IntegratorPages1.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.CTRL_IntegratorPages1.Agregar()
        End Sub

        Private Sub CTRL_IntegratorPages1_Delete(sender As Object, e As EventArgs) Handles BtnRemoveParamClassIntegrator.Click
            Me.CTRL_IntegratorPages1.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.CTRL_IntegratorPages1.Borrar()
        End Sub

        Private Sub CTRL_IntegratorPages1_Edit(sender As Object, e As EventArgs) Handles BtnEditParamClassIntegrator.Click
            Me.CTRL_IntegratorPages1.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.CTRL_IntegratorPages1.Editar()
        End Sub

#End Region

#Region "UserControls Processes"

        ''' <summary>
        ''' Builds a CLS_ButtonInfo identifying this program by its enum name, with an empty section
        ''' name and the configuration Id. It hands that to the process control before LoadData, and
        ''' because the Id is read at load time, it reflects whatever Save has stored by then.
        ''' </summary>
        Private Sub CTRL_Processes1_Load(sender As Object, e As EventArgs) Handles CTRL_Processes1.Load
            Try
                Dim myButtonInfo As New CLS_ButtonInfo()
                With myButtonInfo
                    .ProgramName = CLS_ButtonInfo.eProgramName.xEBC870020.ToString()
                    .ProgramSectionName = String.Empty
                    .IdConfiguracion = IntegratorConfigInfo.Id
                End With
                With Me.CTRL_Processes1
                    .ProcessInfo = myButtonInfo
                    .ShowGeneralInfoGroup = True
                    .bStart = True
                    .LoadData()
                End With
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183459970), ex.Message), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' These handlers call the process control directly; it already holds the ProcessInfo set
        ''' in its Load, so no configuration object is passed.
        ''' </summary>
        Private Sub CTRL_Processes1_Add(sender As Object, e As EventArgs) Handles BtnAddParamterProcessDefinition.Click
            Me.CTRL_Processes1.Add(False)
        End Sub

        Private Sub CTRL_Processes1_Delete(sender As Object, e As EventArgs) Handles BtnRemoveParamClassProcessDefinition.Click
            Me.CTRL_Processes1.Delete()
        End Sub

        Private Sub CTRL_Processes1_Edit(sender As Object, e As EventArgs) Handles BtnEditParamClassProcessDefinition.Click
            Me.CTRL_Processes1.Edit(False)
        End Sub

#End Region

#End Region

#Region "Métodos"

        ''' <summary>
        ''' When IntegratorConfigInfo is Nothing, nothing is bound or loaded.
        ''' </summary>
        Private Sub LoadData()
            Try
                Dim myTable As DataTable, myTableHora As DataTable

                If Me.IntegratorConfigInfo IsNot Nothing Then
                    ' Every binding targets the same control property name, with only the source
                    ' member varying per editor. Edits therefore flow back into the
                    ' IntegratorConfigInfo object that Save later receives.
                    Me.CodeEdit.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183410428))
                    Me.NameEdit.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183242140))
                    Me.DescriptionEdit.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183283801))

                    Me.ViewLookUpEdit.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460068))
                    Me.BookLookUpEdit.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183378039))

                    Me.ConfigValueEdit1.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460086))
                    Me.ScheduleLookUpEdit.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460036))
                    Me.ConfigValueEdit2.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460058))
                    Me.ConfigValueEdit3.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460140))
                    Me.ConfigValueEdit4.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460102))

                    'Se carga el combo de libros
                    myTable = New CLS_Book().GetSimpleHelpTable
                    With Me.BookLookUpEdit.Properties
                        ' Column 1 of the book help table is both display and value. The bound
                        ' book property therefore holds that column's text, which is the value the
                        ' book change handler passes to CallByName.
                        .DisplayMember = myTable.Columns(1).ColumnName
                        .ValueMember = myTable.Columns(1).ColumnName
                        .DataSource = myTable
                    End With

                    'Se cargan los valores por defecto al combo de la hora de carga
                    myTableHora = New CLS_ScheduleConfigBAL().GetSimpleHelpTable()
                    With Me.ScheduleLookUpEdit.Properties
                        ' For schedules the stored value comes from column 1 while the user sees
                        ' column 2, so this table needs at least three columns.
                        .ValueMember = myTableHora.Columns(1).ColumnName
                        .DisplayMember = myTableHora.Columns(2).ColumnName
                        .DataSource = myTableHora
                    End With
                    ' The Integer result converts to Boolean, with 0 becoming False and 1 becoming
                    ' True. An existing config (Id > 0) with SummaryTypeNum True leaves the box
                    ' unchecked. Any other case, including every config with Id 0 or less, checks
                    ' it; for example, Id 7 with SummaryTypeNum False gives 1, so the box is
                    ' checked.
                    Me.AutoSummaryCheckEdit.Checked = If(IntegratorConfigInfo.Id > 0, If(IntegratorConfigInfo.SummaryTypeNum = True, 0, 1), 1)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183272260), ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Checks run in a fixed order: code, name, book, then code uniqueness. The first failure
        ''' shows a message, focuses the offending editor and returns False.
        ''' </summary>
        Private Function ValidateEntry() As Boolean
            Try
                'Verifica el primer campo, ingrese información
                If Me.CodeEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(Me.CodeEdit.EditValue.ToString()) Then
                    MessageBox.Show(Global.y.a(183460195), Global.y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.CodeEdit.Focus()
                    Return False
                ElseIf Me.NameEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(Me.NameEdit.EditValue.ToString()) Then
                    MessageBox.Show(Global.y.a(183460175), Global.y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.NameEdit.Focus()
                    Return False
                ElseIf Me.BookLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(Me.BookLookUpEdit.EditValue.ToString()) Then
                    MessageBox.Show(Global.y.a(183467885), Global.y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.BookLookUpEdit.Focus()
                    Return False
                ElseIf Me.IntegratorConfigInfo.Id <= 0 AndAlso New CLS_IntegratorConfig_BAL().IntegratorExists(Me.CodeEdit.EditValue.ToString()) Then
                    MessageBox.Show(String.Format(Global.y.a(183460280), Me.CodeEdit.EditValue.ToString().Trim()), Global.y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.CodeEdit.Focus()
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183271728), ex.Message))
                ' Any exception, including one from the existence query, is reported and treated
                ' as invalid, so the wizard stays on the page.
                Return False
            End Try
        End Function

#End Region

    End Class
End Namespace
