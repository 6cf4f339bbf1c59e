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
        ''' A change of book reloads the view list for that book. A blank or missing book disables
        ''' the view field.
        ''' </summary>
        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
            Try
                SetProgramMessage(Global.y.a(183460687))
                If Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq.EditValue IsNot Nothing Then
                    If Not String.IsNullOrWhiteSpace(Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq.EditValue.ToString()) Then
                        ' The book is found by calling a member on CLS_Book named at run time,
                        ' with the entered book value. The result must be a CLS_BookInfo, whose Id
                        ' filters the views.
                        Dim myViewTable = CLS_View.GetSimpleHelpTable(CType(CallByName(New CLS_Book(), Global.y.a(183467687), CallType.Get, Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq.EditValue), CLS_BookInfo).Id)

                        With Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.Properties
                            .DataSource = myViewTable
                            ' Display and value use the same column, so the bound view key is the
                            ' text the user sees.
                            .DisplayMember = myViewTable.Columns(1).ColumnName
                            .ValueMember = myViewTable.Columns(1).ColumnName
                        End With

                        'Si hubieron cambios
                        If e.OldValue IsNot Nothing Then
                            CType(pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(1).Visible = False
                            Me.IntegratorConfigInfo.ViewKey = Nothing
                        End If
                        Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.Enabled = True
                    Else
                        Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.Enabled = False
                    End If
                Else
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.Enabled = False
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183460797), ex.Message))
            Finally
                ' The status message is cleared on every path, including after an error.
                SetProgramMessage(String.Empty)
            End Try
        End Sub

#End Region

#Region "Key press event for view code"

        ''' <summary>
        ''' Control keys (such as backspace) and letters or digits pass; any other typed character
        ''' is dropped.
        ''' </summary>
        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDn_KeyPress(sender As Object, e As KeyPressEventArgs)
            If Char.IsControl(e.KeyChar) Then
            ElseIf Char.IsLetterOrDigit(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        End Sub

#End Region

#Region "Validación al ir al siguiente page"

        ''' <summary>
        ''' Only forward moves validate and save; moving back leaves the page with nothing saved.
        ''' The steps run in order: validate, then c(), then save.
        ''' </summary>
        Private Sub xtraWizard1_ValidatingWizardPage(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                Try
                    Cursor = Cursors.WaitCursor
                    SetProgramMessage(Global.y.a(183431250))
                    e.Valid = ValidateEntry()

                    If e.Valid Then
                        SetProgramMessage(Global.y.a(183460761))
                        c()
                        SetProgramMessage(Global.y.a(183460814))
                        With New CLS_IntegratorConfig_BAL
                            ' Save returns the Id, which is written back here. The process list
                            ' (IdConfiguracion) and the duplicate-code check both read this Id, so
                            ' it must be set before the later pages run.
                            IntegratorConfigInfo.Id = .Save(IntegratorConfigInfo)
                        End With
                    End If
                Catch ex As Exception
                    ' Any failure here keeps the wizard on the current page.
                    e.Valid = False
                    'En caso de un error se muestra un mensaje
                    MessageBox.Show(String.Format(Global.y.a(183342968), ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

#End Region

#Region "Buscar ViewKey"

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
            Try
                ' The button at index 1 is hidden again once the view has been emptied, matching
                ' the rule in EditValueChanged.
                If e.Button.Kind = CType(2, DevExpress.XtraEditors.Controls.ButtonPredefines) Then
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.ClosePopup()
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.EditValue = String.Empty
                    e.Button.Visible = False
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183459898), ex.Message), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp_EditValueChanged(sender As Object, e As EventArgs)
            Try
                ' The clear button shows only while a non-blank view is set.
                CType(Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(1).Visible = Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.EditValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.EditValue.ToString())
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183459947), ex.Message), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' The view value is always turned into a string, and Nothing becomes an empty string. The
        ''' bound ViewKey never receives Nothing or a non-string object from this editor.
        ''' </summary>
        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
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

        ''' <summary>
        ''' Every subset handler hands the form's configuration to the control before each call, so
        ''' the control works on the saved Id.
        ''' </summary>
        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa_Add(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa.CargarDatos()
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa_AddButtonClick(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa.Agregar()
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa_Delete(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa.Borrar()
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa_Edit(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDsa.Editar()
        End Sub

#End Region

#Region "Integrator Pages"

        ''' <summary>
        ''' Same pattern as the subset handlers: the configuration is passed in before every call.
        ''' </summary>
        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa_Add(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa.CargarDatos()
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa_AddButtonClick(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa.Agregar()
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa_Delete(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa.Borrar()
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa_Edit(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa.IntegratorConfigInfo = Me.IntegratorConfigInfo
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDpa.Editar()
        End Sub

#End Region

#Region "UserControls Processes"

        ''' <summary>
        ''' Processes are looked up by this program's name and the configuration Id. The Id must
        ''' already come from the save on the forward step.
        ''' </summary>
        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDta_Load(sender As Object, e As EventArgs)
            Try
                Dim myButtonInfo As New CLS_ButtonInfo()
                With myButtonInfo
                    .ProgramName = CLS_ButtonInfo.eProgramName.xEBC870020.ToString()
                    .ProgramSectionName = String.Empty
                    .IdConfiguracion = IntegratorConfigInfo.Id
                End With
                With Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDta
                    .ProcessInfo = myButtonInfo
                    .ShowGeneralInfoGroup = True
                    .bStart = True
                    .LoadData()
                End With
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183459970), ex.Message), Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDta_Add(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDta.Add(False)
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDta_Delete(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDta.Delete()
        End Sub

        Private Sub pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDta_Edit(sender As Object, e As EventArgs)
            Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDta.Edit(False)
        End Sub

#End Region

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Bindings are added only when a configuration exists. Call this once: adding a second
        ''' binding for the same control property throws.
        ''' </summary>
        Private Sub LoadData()
            Try
                Dim myTable As DataTable, myTableHora As DataTable

                If Me.IntegratorConfigInfo IsNot Nothing Then
                    ' Each editor binds one property of IntegratorConfigInfo, so edits land on the
                    ' object that is later saved.
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDn.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183410428))
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDm.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183242140))
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDl.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183283801))

                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDp.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460068))
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183378039))

                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDi.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460086))
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDo.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460036))
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDh.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460058))
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDua.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460140))
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDk.DataBindings.Add(Global.y.a(183266642), Me.IntegratorConfigInfo, Global.y.a(183460102))

                    'Se carga el combo de libros
                    myTable = New CLS_Book().GetSimpleHelpTable
                    ' Display and value are both the second column, so the book code itself is
                    ' bound.
                    With Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq.Properties
                        .DisplayMember = myTable.Columns(1).ColumnName
                        .ValueMember = myTable.Columns(1).ColumnName
                        .DataSource = myTable
                    End With

                    'Se cargan los valores por defecto al combo de la hora de carga
                    myTableHora = New CLS_ScheduleConfigBAL().GetSimpleHelpTable()
                    ' The schedule stores the second column while showing the third, so what is
                    ' saved differs from the text shown.
                    With Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDo.Properties
                        .ValueMember = myTableHora.Columns(1).ColumnName
                        .DisplayMember = myTableHora.Columns(2).ColumnName
                        .DataSource = myTableHora
                    End With
                    ' Checked gets 0 or 1, and VB converts 0 to False and 1 to True. A new
                    ' configuration (Id <= 0) starts checked; a saved one is unchecked when
                    ' SummaryTypeNum is True and checked when it is False.
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDj.Checked = If(IntegratorConfigInfo.Id > 0, If(IntegratorConfigInfo.SummaryTypeNum = True, 0, 1), 1)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Global.y.a(183272260), ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' The checks run in order and stop at the first failure. That field gets focus and the
        ''' result is False.
        ''' </summary>
        Private Function ValidateEntry() As Boolean
            Try
                'Verifica el primer campo, ingrese información
                If Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDn.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDn.EditValue.ToString()) Then
                    MessageBox.Show(Global.y.a(183460195), Global.y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDn.Focus()
                    Return False
                ElseIf Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDm.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDm.EditValue.ToString()) Then
                    MessageBox.Show(Global.y.a(183460175), Global.y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDm.Focus()
                    Return False
                ElseIf Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq.EditValue.ToString()) Then
                    MessageBox.Show(Global.y.a(183467885), Global.y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDq.Focus()
                    Return False
                ElseIf Me.IntegratorConfigInfo.Id <= 0 AndAlso New CLS_IntegratorConfig_BAL().IntegratorExists(Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDn.EditValue.ToString()) Then
                    MessageBox.Show(String.Format(Global.y.a(183460280), Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDn.EditValue.ToString().Trim()), Global.y.a(183314614), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.pna74vmyzeavs6nzel9jtak4gwtrrqv7PiDn.Focus()
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                ' An error during validation counts as invalid entry, so nothing is saved.
                MessageBox.Show(String.Format(Global.y.a(183271728), ex.Message))
                Return False
            End Try
        End Function

#End Region

    End Class
End Namespace
