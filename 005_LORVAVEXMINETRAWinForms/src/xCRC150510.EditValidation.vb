' Commits, cancels and validates edits on this form's data-bound editors. z_RemoveDataBindings
' commits each control's pending value through z_EndCurrentEdit, which, like z_CancelCurrentEdit,
' acts only when the control has bindings and reports errors in a message box instead of throwing.
' y_IsValid, y_CheckFiscalRecord and y_IsValidData run their checks in a fixed order and return
' False at the first failure, after a message. y_ShowWidget and y_HideWidget toggle the
' credit-limit editor together with the next button and the ribbon action, and y_IsValid will not
' pass while that editor is visible.
Partial Public Class xCRC150510
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' The attribute keeps this field out of debugger variable windows.
    ''' </summary>
    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private m_TextEdit As DevExpress.XtraEditors.TextEdit

#Region "Metodos Privados"

    ''' <summary>
    ''' Each call catches its own errors, so a failure on one control does not stop the commits that
    ''' follow. The string passed with each control is the key looked up in that control's
    ''' DataBindings.
    ''' </summary>
    Private Sub z_RemoveDataBindings()
        ' Confirmar la edición pendiente de todos los controles enlazados
        z_EndCurrentEdit(txtName, "Text")
        z_EndCurrentEdit(txtField1, "Text")
        z_EndCurrentEdit(txtField2, "Text")
        z_EndCurrentEdit(txtField3, "Text")
        z_EndCurrentEdit(numField1, "EditValue")
        z_EndCurrentEdit(txtField4, "Text")
        z_EndCurrentEdit(txtField5, "Text")
        z_EndCurrentEdit(txtField6, "Text")
        z_EndCurrentEdit(txtField7, "Text")
        z_EndCurrentEdit(txtField8, "Text")
        z_EndCurrentEdit(numField2, "EditValue")
        z_EndCurrentEdit(txtField9, "Text")
        z_EndCurrentEdit(cmbFiscalModel, "SelectedIndex")
        z_EndCurrentEdit(txtDocumentCode, "Text")
        z_EndCurrentEdit(numIva, "EditValue")
        z_EndCurrentEdit(numMinAmountToPay, "EditValue")
        z_EndCurrentEdit(numDaysToPay, "EditValue")
        z_EndCurrentEdit(numField3, "EditValue")
        z_EndCurrentEdit(numDaysNoShipped, "EditValue")
        z_EndCurrentEdit(numField4, "EditValue")
        z_EndCurrentEdit(txtField10, "Text")
        z_EndCurrentEdit(txtField11, "Text")
        z_EndCurrentEdit(txtField12, "Text")
        z_EndCurrentEdit(txtField13, "Text")
        z_EndCurrentEdit(txtField14, "Text")
        z_EndCurrentEdit(txtField2, "Text")
        z_EndCurrentEdit(txtField15, "Text")
        z_EndCurrentEdit(txtField16, "Text")
        z_EndCurrentEdit(numField1, "EditValue")
        z_EndCurrentEdit(txtField4, "Text")
        z_EndCurrentEdit(txtField17, "Text")
        z_EndCurrentEdit(prilazaField1, "Checked")
        z_EndCurrentEdit(numField5, "EditValue")
        z_EndCurrentEdit(txtField18, "Text")
        z_EndCurrentEdit(txtField19, "Text")
        z_EndCurrentEdit(txtField20, "Text")
        z_EndCurrentEdit(txtField21, "Text")
        z_EndCurrentEdit(txtField22, "Text")
        z_EndCurrentEdit(prilazaField2, "Checked")
        z_EndCurrentEdit(prilazaField3, "Checked")
        z_EndCurrentEdit(prilazaField4, "Checked")
        z_EndCurrentEdit(prilazaField5, "Checked")
        z_EndCurrentEdit(prilazaField6, "Checked")
        z_EndCurrentEdit(txtField23, "Text")
        z_EndCurrentEdit(prilazaField7, "Checked")
        z_EndCurrentEdit(txtField24, "Text")
        z_EndCurrentEdit(txtField25, "Text")
        z_EndCurrentEdit(txtField26, "Text")
        z_EndCurrentEdit(prilazaField8, "Checked")
        z_EndCurrentEdit(txtField27, "Text")
        z_EndCurrentEdit(txtField28, "Text")
        z_EndCurrentEdit(numField6, "EditValue")
        z_EndCurrentEdit(numField7, "EditValue")
    End Sub

    ' Actualización en EndCurrentEdit()

    Private Sub z_EndCurrentEdit(ctrl As Control, dataMember As String)
        ' EndCurrentEdit writes the pending edited value of the binding manager's current item
        ' back to its data source. A control with no bindings at all is skipped silently.
        Try
            ' Verificar si el control tiene DataBindings activos
            If ctrl.DataBindings.Count > 0 Then
                ' Validar la propiedad si está enlazada
                If ctrl.DataBindings(dataMember).BindingManagerBase IsNot Nothing Then
                    ctrl.DataBindings(dataMember).BindingManagerBase.EndCurrentEdit()
                End If
            End If
        Catch y_Err As Exception
            ' Any exception is shown to the user and swallowed, so the caller never sees it.
            MessageBox.Show(String.Format("Error en la edición de datos: {0}", y_Err.Message))
        End Try
    End Sub

    ' Actualización en CancelCurrentEdit()

    Private Sub z_CancelCurrentEdit(ctrl As Control, dataMember As String)
        ' CancelCurrentEdit discards the pending edit of the current item instead of committing
        ' it. The guards and error handling match z_EndCurrentEdit.
        Try
            ' Verificar si el control tiene DataBindings activos
            If ctrl.DataBindings.Count > 0 Then
                ' Validar la propiedad si está enlazada
                If ctrl.DataBindings(dataMember).BindingManagerBase IsNot Nothing Then
                    ctrl.DataBindings(dataMember).BindingManagerBase.CancelCurrentEdit()
                End If
            End If
        Catch y_Err As Exception
            MessageBox.Show(String.Format("Error en la edición de datos: {0}", y_Err.Message))
        End Try
    End Sub

#End Region


    Private Sub y_EndEdit()
        If txtName.DataBindings.Count > 0 Then
            ' Only txtName's binding manager is committed here, and there is no Try, so an
            ' exception reaches the caller.
            CType(txtName, Control).DataBindings("Text").BindingManagerBase.EndCurrentEdit()
        End If
    End Sub

    Private Function y_IsValid() As Boolean
        Try
            ' While the editor opened by y_ShowWidget is visible, validation fails, so
            ' y_HideWidget has to run first.
            If txtCreditLimit.Visible Then
                MessageBox.Show("Cierre el panel abierto antes de continuar.")
                Return False
            End If
            ' The text is trimmed first, so "   " becomes "" and is rejected like an empty name.
            If String.IsNullOrEmpty(CType(txtName, Control).Text.Trim) Then
                MessageBox.Show("Debe ingresar el nombre.")
                CType(txtName, Control).Focus()
                Return False
            End If
            ' SelectedIndex is -1 when nothing is selected.
            If cmbFiscalModel.SelectedIndex < 0 Then
                CType(cmbFiscalModel, Control).Focus()

                MessageBox.Show("Debe seleccionar el modelo fiscal.")
                Return False
            ElseIf cmbFiscalModel.SelectedIndex = 0 Then
                If String.IsNullOrEmpty(CType(txtDocumentCode, Control).Text) Then
                    MessageBox.Show("Debe ingresar el código de documento.")
                    CType(txtDocumentCode, Control).Focus()
                    Return False
                End If
            End If
            ' IsNumeric accepts numbers and numeric strings such as "12.5". There is no range
            ' check, so 0 or a negative value passes.
            If numIva.EditValue Is Nothing OrElse Not IsNumeric(numIva.EditValue) Then
                MessageBox.Show("El valor del IVA no es válido.")
                CType(numIva, Control).Focus()
                Return False
            End If

            If numMinAmountToPay.EditValue Is Nothing OrElse Not IsNumeric(numMinAmountToPay.EditValue) Then
                MessageBox.Show("El monto mínimo a pagar no es válido.")
                CType(numMinAmountToPay, Control).Focus()
                Return False
            End If
            If numDaysToPay.EditValue Is Nothing OrElse Not IsNumeric(numDaysToPay.EditValue) Then
                MessageBox.Show("Los días de pago no son válidos.")
                CType(numDaysToPay, Control).Focus()
                Return False
            End If
            If numDaysNoShipped.EditValue Is Nothing OrElse Not IsNumeric(numDaysNoShipped.EditValue) Then
                MessageBox.Show("Los días sin despacho no son válidos.")
                CType(numDaysNoShipped, Control).Focus()
                Return False
            End If
            ' True is reached only after every check above has passed.
            Return True
        Catch y_Err As Exception
            ' After the message, the function ends with no Return, so Visual Basic returns the
            ' Boolean default, False.
            MessageBox.Show(String.Format("Error al validar los datos: {0}", y_Err.Message))
        End Try
    End Function

    ''' <summary>
    ''' Muestra el Widget
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub y_ShowWidget()
        ' While the editor is shown, the next button and the ribbon action are disabled, so the
        ' user cannot move on in the middle of this edit.
        Me.txtCreditLimit.Enabled = True
        Me.txtCreditLimit.Visible = True
        Me.btnNextButtonDown.Enabled = False
        bbiAction.Enabled = False
    End Sub

    Private Sub y_HideWidget()
        ' This reverses every change made in y_ShowWidget, which re-enables navigation and lets
        ' y_IsValid pass its first check.
        Me.txtCreditLimit.Enabled = False
        Me.txtCreditLimit.Visible = False
        Me.btnNextButtonDown.Enabled = True
        bbiAction.Enabled = True
    End Sub

    Private Function y_CheckFiscalRecord() As Boolean
        Try
            ' As with the name, a legal name made only of spaces trims to "" and is rejected.
            If String.IsNullOrEmpty(txtLegalName.Text.Trim) Then
                MessageBox.Show("Debe ingresar la razón social.")
                txtLegalName.Focus()
                Return False
            End If

            Return True

        Catch y_Err As Exception
            ' When an exception occurs, the function falls through and returns False.
            MessageBox.Show(String.Format("Error al validar los datos fiscales: {0}", y_Err.Message))
        End Try
    End Function

    Private Function y_IsValidData() As Boolean
        ' An id of 0 or below is treated as no client selected. For example, 0 is rejected and 1
        ' is accepted.
        If ClientId <= 0 Then
            MessageBox.Show("Debe seleccionar un cliente.")
            Return False
        Else
            Return True
        End If
    End Function

End Class
