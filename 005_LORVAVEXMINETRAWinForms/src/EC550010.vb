''' <summary>
''' Lists the rows returned by GetSimpleReportTable in a grid and lets the user act on the selected
''' row. The selected row's NO_TABLE is used to build a table object, which is then either updated
''' or deleted. The grid loads on the first activation and reloads after a delete or after the
''' EC540011 dialog returns OK. Every handler except Close shares the bContinua flag, which rejects
''' a new action while another is still running.
''' </summary>
Public Class EC550010

    ''' <summary>
    ''' Activated fires every time the form regains focus, so bInicio limits the load to the first
    ''' activation. It is cleared before loading, which means a failed load is not retried.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Este método se usa para inicializar varaibles y componentes de la pantalla

        If Me.bInicio = True Then
            Me.bInicio = False
            If Me.bContinua = True Then
                Try
                    ' bContinua is cleared while work runs and reset in Finally, so an exception
                    ' never leaves the form locked.
                    Me.bContinua = False
                    Me.Cursor = Cursors.WaitCursor
                    Me.tslFormName.Text = Me.Name
                    'UNA VEZ QUE TENGA LA INFORMACION DE LA TABLA
                    'Cargo el Grid

                    Me.dgvObjects.DataSource = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_HEADERDETAILBOOKIMPORT.GetSimpleReportTable
                Catch ex As Exception
                    MessageBox.Show("Error al iniciar el formulario." & ex.Message)

                Finally
                    Me.Cursor = Cursors.Default
                    Me.bContinua = True
                End Try
            End If
        End If

    End Sub

    Private Sub tsButton_Cerrar_Click(sender As Object, e As System.EventArgs) Handles tsButton_Cerrar.Click
        'Cierro la pantalla
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens EC540011 modally and reloads the grid only when it returns OK, so Cancel keeps the
    ''' current rows.
    ''' </summary>
    Private Sub tsButton_Tabla_Libro_Click(sender As Object, e As EventArgs) Handles tsButton_Tabla_Libro.Click

        If Me.bContinua = True Then
            Try
                Me.bContinua = False
                Me.Cursor = Cursors.WaitCursor
                Me.dgvObjects.UseWaitCursor = True
                ' Using disposes the dialog afterwards, because a form shown with ShowDialog is
                ' not disposed when it closes.
                Using entity As New EC540011
                    If entity.ShowDialog = DialogResult.OK Then
                        Me.dgvObjects.DataSource = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_HEADERDETAILBOOKIMPORT.GetSimpleReportTable
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show("Error al cargar el Formulario." & ex.Message)

            Finally
                Me.dgvObjects.UseWaitCursor = False
                Me.Cursor = Cursors.Default
                Me.bContinua = True
            End Try
        End If
    End Sub

    Private Sub tsButton_Add_Click(sender As Object, e As EventArgs) Handles tsButton_Add.Click
        Dim Tabla As LORVAVEX.MINETRA.WinForms.eBook.CLS_HEADERDETAIL_IMPORT

        If Me.bContinua = True Then
            Try
                Me.bContinua = False
                Me.Cursor = Cursors.WaitCursor
                Me.dgvObjects.UseWaitCursor = True
                ' Acts only when a row is selected and its SEQ_ID is numeric and above zero; a row
                ' with SEQ_ID 0 or blank does nothing and shows no message.
                If Not Me.dgvObjects.CurrentRow Is Nothing Then
                    If IsNumeric(Me.dgvObjects.CurrentRow.Cells("SEQ_ID").Value) Then
                        If CInt(Me.dgvObjects.CurrentRow.Cells("SEQ_ID").Value) > 0 Then
                            ' The object is built from NO_TABLE, while SEQ_ID only gates the
                            ' action. If NO_TABLE is not numeric, CInt throws and the outer Catch
                            ' handles it.
                            Tabla = New LORVAVEX.MINETRA.WinForms.eBook.CLS_HEADERDETAIL_IMPORT(CInt(Me.dgvObjects.CurrentRow.Cells("NO_TABLE").Value))
                            Try
                                ' Any result of zero or more counts as success and only a negative
                                ' one is reported as not updated. The grid is not reloaded after
                                ' an update.
                                If Tabla.ExecuteBookUpdate >= 0 Then
                                    MessageBox.Show("Tabla Actualizada exitosamente.", "Confirmar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("La Tabla no fue actualizada.")
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar el objeto. " & ex.Message)
            Finally
                Me.dgvObjects.UseWaitCursor = False
                Me.Cursor = Cursors.Default
                Me.bContinua = True
            End Try
        End If
    End Sub

    Private Sub tsButton_Delete_Click(sender As Object, e As EventArgs) Handles tsButton_Delete.Click
        'Creo la Instancia
        Dim Tabla As LORVAVEX.MINETRA.WinForms.eBook.CLS_HEADERDETAIL_IMPORT

        If Me.bContinua = True Then
            'Elimino lo seleccionado
            Try
                Me.bContinua = False
                Me.Cursor = Cursors.WaitCursor
                Me.dgvObjects.UseWaitCursor = True
                If Not Me.dgvObjects.CurrentRow Is Nothing Then
                    If IsNumeric(Me.dgvObjects.CurrentRow.Cells("SEQ_ID").Value) Then
                        If CInt(Me.dgvObjects.CurrentRow.Cells("SEQ_ID").Value) > 0 Then
                            ' Same rule as the update: SEQ_ID must be a positive number, and the
                            ' table to delete is chosen by NO_TABLE.
                            Tabla = New LORVAVEX.MINETRA.WinForms.eBook.CLS_HEADERDETAIL_IMPORT(CInt(Me.dgvObjects.CurrentRow.Cells("NO_TABLE").Value))
                            Try
                                Tabla.Delete()
                                ' The grid reloads only if Delete returns without throwing, so
                                ' after a failure the old rows stay visible.
                                Me.dgvObjects.DataSource = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_HEADERDETAILBOOKIMPORT.GetSimpleReportTable
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try

                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar el objeto. " & ex.Message)

            Finally
                Me.dgvObjects.UseWaitCursor = False
                Me.Cursor = Cursors.Default
                Me.bContinua = True
            End Try

        End If

    End Sub

End Class
