''' <summary>
''' Lists the columns of the DataTable bound to dgvCampos as rows of DataTable1, tags each with a
''' type category, and lets the user confirm a selection. On the first activation it reads the
''' grid's data source and fills the rows; if the source is not a DataTable, it shows a message and
''' closes. The OK button checks that at least one row in dgvGrupos is ticked, then closes with
''' DialogResult.OK. The bContinua flag keeps a handler from running again while one is still busy,
''' and bInicio limits the loading to one time.
''' </summary>
Public Class EC290050

    Private Sub EC290050_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form regains focus, so clearing bInicio here keeps the
        ' loading to the first activation.
        If bInicio Then
            bInicio = False
            If bContinua Then
                Try
                    bContinua = False
                    Me.Cursor = Cursors.WaitCursor
                    Me.tslFormName.Text = Me.Name

                    ' The check uses exact type equality, so a DataView or a class derived from
                    ' DataTable takes the Else branch and closes the form.
                    If Not Me.dgvCampos.DataSource Is Nothing AndAlso GetType(DataTable).Equals(Me.dgvCampos.DataSource.GetType) Then
                        llenar_dgvCampos(CType(Me.dgvCampos.DataSource, DataTable))
                    Else
                        MessageBox.Show("No tiene Permisos para actualizar la tabla de Grupos.")
                        Me.Close()
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al iniciar el formulario. " & ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                    ' This is reset in Finally so that later events still run after an exception.
                    bContinua = True
                End Try
            End If
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                ' The form closes only when validation passes; otherwise it stays open for
                ' correction.
                If valida_inf() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show("Error en comentarios. " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each source column adds one row: for example, columns Id (Integer) and Nombre (String) give
    ''' two rows with NombreTab "DECIMAL" and "CADENA", and both have Seleccionado set to True.
    ''' </summary>
    Private Sub llenar_dgvCampos(ByVal dtb As DataTable)
        Try
            If Not dtb Is Nothing Then
                Dim drvCampos As DataRow
                For Each col As DataColumn In dtb.Columns
                    drvCampos = Me.DataTable1.NewRow
                    drvCampos.Item("Seleccionado") = col.ColumnName
                    drvCampos.Item("NombreGrupo") = col.ColumnName
                    Dim strTipo As String = Me.getDataType(col.DataType)
                    drvCampos.Item("NombreTab") = strTipo
                    Select Case strTipo.Trim
                        Case "STRING", "FECHA", "DECIMAL", "CADENA"
                            drvCampos.Item("Seleccionado") = True
                        Case Else
                            drvCampos.Item("propio_us") = False
                    End Select
                    Me.DataTable1.Rows.Add(drvCampos)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error al llenar el DataTable. " & ex.Message)
        End Try

    End Sub

    Private Function getDataType(ByVal datatype As Type) As String
        ' This is the result for any type not matched below, such as Boolean or Byte.
        getDataType = "Cadena"
        Try
            If datatype.Equals(GetType(Char)) OrElse datatype.Equals(GetType(String)) Then
                getDataType = "CADENA"
            ElseIf datatype.Equals(GetType(DateTime)) Then
                getDataType = "FECHA"
            ElseIf datatype.Equals(GetType(Decimal)) OrElse datatype.Equals(GetType(Double)) OrElse datatype.Equals(GetType(Short)) OrElse datatype.Equals(GetType(Integer)) OrElse datatype.Equals(GetType(Long)) _
             OrElse datatype.Equals(GetType(Int32)) OrElse datatype.Equals(GetType(Single)) OrElse datatype.Equals(GetType(UInt16)) OrElse datatype.Equals(GetType(UInt32)) OrElse datatype.Equals(GetType(UInt64)) OrElse datatype.Equals(GetType(UInteger)) Then
                ' Floating-point and unsigned types also fall into this category.
                getDataType = "DECIMAL"
            End If
        Catch ex As Exception
            ' After an exception the function returns the last value it assigned.
            MessageBox.Show("Error interno: " & ex.Message)
        End Try

    End Function

    Private Function valida_inf() As Boolean
        Try
            '' AQUI SE INTRODUCE TODA LA LÓGICA RESPECTIVA PARA VALIDAR QUE SE INGRESÓ 
            'LA INFORMACIÓN NECESARIA EN EL DATAGRIDVIEW
            Me.Validate()
            ' Validate and EndEdit commit a checkbox edit that is still pending, so the loop reads
            ' its final value.
            Me.dgvGrupos.EndEdit()
            For Each dgvRow As DataGridViewRow In Me.dgvGrupos.Rows
                ' The cell at index 4 holds the selection checkbox, and one ticked row is enough.
                If dgvRow.Cells(4).Value = True Then
                    Return True
                End If
            Next
            MessageBox.Show("Debe seleccionar al menos un Grupo para actualizar.")
            Return False
        Catch ex As Exception
            ' After an error the code reaches the end and returns False, the Boolean default, so
            ' the form stays open.
            MessageBox.Show("Error inesperado. " & ex.Message)
        End Try
    End Function
End Class
