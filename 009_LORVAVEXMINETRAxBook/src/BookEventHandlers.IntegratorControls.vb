' Shared handlers that a book form's events call to lock controls, gate the main save button and
' show or hide fields based on the loaded record's column values. Each takes the form as a
' late-bound Object, so members such as Book, knBook1, bookTabParam and BookButtonMainSave are
' resolved at run time, and any error is caught and shown in a message box instead of being
' thrown. The two integrator handlers share one path: ParseEventTerms splits the parameter text
' into a 'campo' list and a 'valores' list, the first field is read from the book and compared
' with the operator and value, and a true result either disables save or changes the visibility of
' the remaining named controls. CompararValoresCondicion supplies the ordering for both.
Imports LORVAVEX.MINETRA.data
Imports LORVAVEX.Logic
Imports LORVAVEX.Core.Extensions

Partial Public Class BookEventHandlers

    ''' <summary>
    ''' Runs two checks in order and stops at the first match. A vendor equal to DB_NULL disables
    ''' editing, the parameters tab and save; an item type equal to DB_NULL makes the book read-only
    ''' and locked with the cfen text box disabled. Only when neither matches does it go on to the
    ''' fund grid's balances.
    ''' </summary>
    Public Shared Sub comprasDeshabilitaControles(ByVal eBookForm As Object)
        Dim cur_val As String
        Dim rf As String
        Dim dt As DataTable
        Dim adr() As DataRow
        Dim amount As Integer
        Dim dr As DataRow
        Dim seq As Integer
        Try
            ' Ciclo de Vendor
            cur_val = eBookForm.Book.Columns("cd_vendor").ToString.Trim
            If eBookForm IsNot Nothing Then
                ' The trimmed vendor text is matched only against DB_NULL; any other value falls
                ' through to the item type check.
                Select Case cur_val
                    Case LORVAVEX.MINETRA.data.DB_NULL

                        With eBookForm
                            .Book.DisableEdit()
                            .bookTabParam.Enabled = False
                            .BookButtonMainSave.Enabled = False
                        End With
                        ' Exit Try leaves the whole block, so the item type check and the balance
                        ' update are skipped once this case hits.
                        Exit Try

                End Select
            End If

            ' Ciclo de ItemType
            rf = eBookForm.Book.Columns("itemtype").ToString.Trim
            If eBookForm IsNot Nothing Then
                Select Case rf
                    Case LORVAVEX.MINETRA.data.DB_NULL

                        ' cfen debe ir en modo lectura y no habilitado. 
                        With eBookForm
                            .Book.SetReadOnly(True)
                            .bookTabParam.Enabled = False
                            ' Unlike the vendor case, save is set enabled here even though the
                            ' book is read-only and locked.
                            .BookButtonMainSave.Enabled = True
                            .Book.SetLocked(True)
                            .Book.SetControlEnabled("txt_cfen", False)
                        End With
                        ' As above, leaving here skips the balance update on the fund grid.
                        Exit Try

                End Select
            End If

            ' The grid is cast to DataGridView and its DataSource to DataTable; a source of
            ' another type makes the cast throw, which ends in the catch below.
            dt = CType(CType(eBookForm.bookControlesFundFind, DataGridView).DataSource, DataTable)
            ' =========================================
            ' Actualiza la secuencia 
            ' =========================================
            adr = dt.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
            ' Sums balance over the rows returned by Select with an empty filter and sort and
            ' CurrentRows, which gives every row that is not deleted.
            amount = 0
            If Not adr Is Nothing Then
                If adr.Length > 0 Then
                    For Each dr In adr
                        Try
                            ' A balance that CInt cannot convert, such as DBNull, throws and is
                            ' counted as zero, so one bad row doesn't stop the sum.
                            amount = amount + CInt(dr("balance"))
                        Catch ex As Exception
                            amount = amount + 0
                        End Try
                    Next
                    ' Balances are rewritten only when the total is zero: each row gets its own
                    ' FundLockAllowed.id_col value. Example: balances 5 and -5 sum to 0, so both
                    ' rows are overwritten; balances 5 and 0 sum to 5 and nothing changes.
                    If amount = 0 Then
                        seq = 0
                        For Each dr In adr
                            seq = CInt(dr(DataTableCol.FundLockAllowed.id_col))
                            dr("balance") = seq
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, such as a missing column or grid, ends here; nothing is rethrown to the
            ' caller.
            MessageBox.Show(String.Format("Error al deshabilitar Campos. {0}", ex.Message))
        End Try
    End Sub


    ''' <summary>
    ''' Disables the main save button when the book's short status code equals PO_STATUS_PAID. It
    ''' never re-enables the button, so every other status leaves it as it was.
    ''' </summary>
    Public Shared Sub deshabilitaGrabarIntegrador(ByVal eBookForm As Object)
        Dim itemtype As String
        Try
            If eBookForm IsNot Nothing Then
                If eBookForm.knBook1.Book IsNot Nothing Then
                    itemtype = eBookForm.knBook1.Book.Columns("cd_status_short").ToString.Trim
                    ' An empty status is replaced with NA before matching.
                    If String.IsNullOrEmpty(itemtype) Then
                        itemtype = "NA"
                    End If
                    Select Case itemtype
                        Case BookFormControlsByItemType.PO_STATUS_PAID
                            eBookForm.BookButtonMainSave.Enabled = False
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al deshabilitar grabar Integrador. {0}", ex.Message))
        End Try
    End Sub


    ''' <summary>
    ''' Blocks saving when a configured condition on one book column holds, acting only on forms
    ''' whose runtime type name equals BOOK_TYPE_PO.
    ''' </summary>
    Public Shared Sub IntegradorDeshabilitarGuardar(ByVal eBookForm As Object, InParameters As String)
        Try
            If eBookForm IsNot Nothing Then
                If eBookForm.GetType().Name = BookFormControlsByItemType.BOOK_TYPE_PO Then
                    If eBookForm.knBook1.Book IsNot Nothing Then
                        ' The first 'campo' entry names the column to test; 'valores' holds the
                        ' operator first and the comparison value second.
                        Dim hstbl As Hashtable = ParseEventTerms(InParameters)
                        Dim colCampo As New List(Of String)
                        Dim colValores As New List(Of String)
                        If hstbl IsNot Nothing Then
                            ' A missing key yields Nothing, and the Count check below then throws
                            ' into the catch.
                            colCampo = hstbl("campo")
                            colValores = hstbl("valores")
                            If colCampo.Count > 0 AndAlso colValores.Count > 1 Then
                                Dim ValorControl As String = colCampo(0)
                                Dim Operador As String = colValores(0)
                                Dim ValorACondicionar As String = colValores(1)
                                ' All three parts must be non-empty here, or the handler returns
                                ' without a message.
                                If Not String.IsNullOrEmpty(ValorControl) AndAlso Not String.IsNullOrEmpty(Operador) AndAlso Not String.IsNullOrEmpty(ValorACondicionar) Then

                                    ' The column value is trimmed before comparing, while the
                                    ' expected value is used as given.
                                    Dim curVal As String = eBookForm.knBook1.Book.Columns(ValorControl).ToString.Trim
                                    Dim b As Boolean = False
                                    Select Case Operador
                                        Case "igual"
                                            ' Equality tests are plain string comparisons, so '10'
                                            ' and '10.0' differ here even though the ordering
                                            ' operators treat them as equal.
                                            b = (curVal = ValorACondicionar)
                                        Case "noigual"
                                            b = (curVal <> ValorACondicionar)
                                        Case "mayor"
                                            ' Numeric values are compared as numbers; other values
                                            ' fall back to string ordering.
                                            b = CompararValoresCondicion(curVal, ValorACondicionar) > 0
                                        Case "menor"
                                            b = CompararValoresCondicion(curVal, ValorACondicionar) < 0
                                        Case "mayorigual"
                                            b = CompararValoresCondicion(curVal, ValorACondicionar) >= 0
                                        Case "menorigual"
                                            b = CompararValoresCondicion(curVal, ValorACondicionar) <= 0
                                        ' An unknown operator shows a message and leaves b False,
                                        ' so save is not disabled.
                                        Case Else
                                            MessageBox.Show("No se condiciono el Campo: ", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    End Select
                                    If b Then
                                        ' A false condition does not re-enable save; the button
                                        ' keeps whatever state it already had.
                                        eBookForm.BookButtonMainSave.Enabled = False
                                    End If
                                End If

                            Else
                                MessageBox.Show("No se encontraron parametros suficientes para condicionar.", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End If
                        Else
                            MessageBox.Show("No se pudieron obtener los parametros.", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al ocultar campos con condiciones ExchangeRate. {0}", ex.Message), "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub


    ''' <summary>
    ''' Sets Visible on form controls when a condition holds, using the same parameter layout as the
    ''' save blocker. The first 'campo' entry is the tested column, and every later entry names a
    ''' control whose visibility changes.
    ''' </summary>
    Public Shared Sub IntegradorOcultarMostrarCamposConCondicion(ByVal eBookForm As Object, InParameters As String, Visible As Boolean)
        Try
            If eBookForm IsNot Nothing Then
                If eBookForm.GetType().Name = BookFormControlsByItemType.BOOK_TYPE_PO Then
                    If eBookForm.knBook1.Book IsNot Nothing Then
                        Dim hstbl As Hashtable = ParseEventTerms(InParameters)
                        Dim colCampo As New List(Of String)
                        Dim colValores As New List(Of String)
                        If hstbl IsNot Nothing Then
                            colCampo = hstbl("campo")
                            colValores = hstbl("valores")
                            If colCampo.Count > 0 AndAlso colValores.Count > 1 Then
                                Dim ValorControl As String = colCampo(0)
                                Dim Operador As String = colValores(0)
                                Dim ValorACondicionar As String = colValores(1)
                                ' Unlike the save blocker, an empty operator passes this check; it
                                ' reaches Case Else, shows the message, and nothing changes.
                                If Not String.IsNullOrEmpty(ValorControl) AndAlso Not String.IsNullOrEmpty(ValorACondicionar) Then

                                    Dim curVal As String = eBookForm.knBook1.Book.Columns(ValorControl).ToString.Trim
                                    Dim b As Boolean = False
                                    Select Case Operador
                                        Case "igual"
                                            b = (curVal = ValorACondicionar)
                                        Case "noigual"
                                            b = (curVal <> ValorACondicionar)
                                        Case "mayor"
                                            ' These comparisons work as in the save-blocking
                                            ' handler.
                                            b = CompararValoresCondicion(curVal, ValorACondicionar) > 0
                                        Case "menor"
                                            b = CompararValoresCondicion(curVal, ValorACondicionar) < 0
                                        Case "mayorigual"
                                            b = CompararValoresCondicion(curVal, ValorACondicionar) >= 0
                                        Case "menorigual"
                                            b = CompararValoresCondicion(curVal, ValorACondicionar) <= 0
                                        Case Else
                                            MessageBox.Show("No se condiciono el Campo: ", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    End Select
                                    If b = True Then
                                        ' The flag skips the first list entry, because that is the
                                        ' tested column and not a control to change.
                                        Dim primerregistroControl As Boolean = True
                                        For Each nombreControl As String In colCampo
                                            If primerregistroControl = True Then
                                                primerregistroControl = False
                                            Else
                                                ' Controls are looked up by name only inside the
                                                ' first child control of knBook1; a name not found
                                                ' there gives Nothing and is skipped.
                                                Dim pnl As Control = eBookForm.knBook1.Controls.Item(0)
                                                If pnl IsNot Nothing Then
                                                    Dim ctrl As Control = pnl.Controls(nombreControl)
                                                    If ctrl IsNot Nothing Then
                                                        ' When the condition is false, no control is touched
                                                        ' and visibility stays as it was.
                                                        ctrl.Visible = Visible
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                End If

                            Else
                                MessageBox.Show("No se encontraron parametros suficientes para ocultar campos.", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End If
                        Else
                            MessageBox.Show("No se pudieron obtener los parametros.", "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al ocultar campos con condiciones ExchangeRate. {0}", ex.Message), "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a negative, zero or positive result. If both strings parse as Decimal under the
    ''' current culture, they are compared numerically, so '9' against '10' gives -1.
    ''' </summary>
    Private Shared Function CompararValoresCondicion(ByVal a As String, ByVal b As String) As Integer
        Dim na As Decimal
        Dim nb As Decimal
        If Decimal.TryParse(a, na) AndAlso Decimal.TryParse(b, nb) Then
            Return Decimal.Compare(na, nb)
        End If
        ' Otherwise the strings are compared as text under the file's Option Compare setting, so
        ' '9' against '10x' gives 1 because '9' sorts after '1'.
        If a < b Then Return -1
        If a > b Then Return 1
        Return 0
    End Function

End Class
