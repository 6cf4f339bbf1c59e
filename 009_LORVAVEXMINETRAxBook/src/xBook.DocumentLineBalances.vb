Option Strict Off

Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.CONSTANTS
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Partial Public Class xBook

#Region " BOOK_DOCUMENT "

    Private Shared Function SaveDocumentRow(ByVal sender, ByVal e) As Boolean

        Dim dgv As DataGridView
        Dim sSQL As String
        Dim dt As DataTable
        Dim lcValue As String, dSaldoLibro As String
        Dim _CO_ENCA As String = String.Empty
        Dim dSaldo As Double = 0
        Dim dSaldoFact As Double = 0

        sSQL = String.Empty
        dSaldoLibro = String.Empty

        Try

            dgv = DirectCast(e, DataGridView)

        Catch ex As Exception
            SaveDocumentRow = True
            Exit Function
        End Try

        With New CLS_Book_Document(New CLS_Book().GetBook("DLOC"))
            .SetNumDocto(1)

            Dim lcVal As String = Convert.ToString(sender.CurrentRow.Cells("NU_ENCA").Value).Trim

            If lcVal = String.Empty Or lcVal = "0" Then
                MessageBox.Show("No se puede dejar vacio el Código del Libro.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                SaveDocumentRow = True
                Exit Function
            End If

            Try

                If Not String.IsNullOrEmpty(Convert.ToString(dgv.CurrentRow.Cells("NU_DOCU").Value)) AndAlso dgv.CurrentRow.Cells("NU_DOCU").Value.ToString.Trim <> String.Empty Then

                    lcValue = dgv.CurrentRow.Cells("NU_DOCU").Value
                    Dim lcValueSql As String = lcValue.Replace("'", "''")

                    If sender.CurrentRow IsNot Nothing Then

                        Dim _Sql As String = Convert.ToString(sender.CurrentRow.Cells("NU_ENCA").Value).Trim
                        Dim _SqlHeader As String = String.Format(QUERY_SELECT_Cls_Book_Header_SP, "NU_ENCA", _Sql.Replace("'", "''"))

                        Dim enca_cb As New CLS_BookDataset("BOOK_HEADER_DETAIL", _SqlHeader)

                        Try
                            If Not enca_cb Is Nothing AndAlso enca_cb.HeaderTable.Rows.Count > 0 Then

                            Else
                                Throw New Exception(String.Format("No hay un registro asociado al La Caja '{0}', debe agregarlo primero.", _Sql))
                            End If

                        Catch ex As Exception
                            MsgBox(String.Format("Error : {0} {1}", ex.Message, _SqlHeader))
                            SaveDocumentRow = False
                            Exit Function
                        End Try

                        If String.Compare(enca_cb.HeaderTable.Rows(0).Item("NU_ENCA"), .dtEnc.Rows(0).Item(DB_BKD_FIELD_NU_BOOK), True) = 0 Then

                            sSQL = QUERY_SELECT_TABLE_ASIENTO
                            dt = SqlHelper.ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                            If (dt IsNot Nothing) AndAlso dt.Rows.Count > 0 Then
                                If dt.Rows(0).Item(CO_BOOK).ToString.Trim <> String.Empty Then
                                    dSaldoLibro = dt.Rows(0).Item(CO_BOOK).ToString.Trim
                                End If
                            End If

                            sSQL = String.Format(QUERY_SELECT_BOOK_DOCUMENT_CO_ENCA + dSaldoLibro + CO_CLIENT, lcValueSql)
                            _CO_ENCA = SqlHelper.ExecuteScalar(sSQL, CONFIG.SystemConnectionString)
                            dgv.CurrentRow.Cells("CO_ENCA").Value = _CO_ENCA
                        End If

                        If String.Compare(enca_cb.HeaderTable.Rows(0).Item("NU_ENCA"), .dtEnc.Rows(0).Item(StringTable.a(-351862866)), True) = 0 Then

                            sSQL = QUERY_SELECT_TABLE_ASIENTO
                            dt = SqlHelper.ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                            If (dt IsNot Nothing) AndAlso dt.Rows.Count > 0 Then
                                If dt.Rows(0).Item(CO_BOOK).ToString.Trim <> String.Empty Then
                                    dSaldoLibro = dt.Rows(0).Item(CO_BOOK).ToString.Trim
                                End If
                            End If

                            sSQL = String.Format(QUERY_SELECT_BOOK_DOCUMENT_CO_ENCA + dSaldoLibro + CO_CLIENT, lcValueSql)

                            _CO_ENCA = SqlHelper.ExecuteScalar(sSQL, CONFIG.SystemConnectionString)
                            dgv.CurrentRow.Cells("CO_ENCA").Value = _CO_ENCA

                            sSQL = String.Format(QUERY_SELECT_DB_BKD_FIELD_VA_MONT + dSaldoLibro + CO_CLIENT, lcValueSql)
                            dSaldo = SqlHelper.ExecuteScalar(sSQL, CONFIG.SystemConnectionString)
                            dgv.CurrentRow.Cells(DB_BKD_FIELD_VA_MONT).Value = dSaldo

                            sSQL = String.Format(QUERY_SELECT_DB_BKD_FIELD_VA_FACT + dSaldoLibro + CO_CLIENT, lcValueSql)
                            dSaldoFact = SqlHelper.ExecuteScalar(sSQL, CONFIG.SystemConnectionString)
                            dgv.CurrentRow.Cells(DB_BKD_FIELD_VA_CAMB).Value = dSaldoFact

                        End If

                        If String.Compare(enca_cb.HeaderTable.Rows(0).Item("NU_ENCA"), .dtEnc.Rows(0).Item(StringTable.a(-351863927)), True) = 0 Then

                            Dim lcCuenta As String = Convert.ToString(sender.CurrentRow.Cells(BOOK_FIELDS.NU_CUEN).Value).Trim
                            If lcCuenta = String.Empty Or lcCuenta = String.Empty Then
                                MsgBox("No se puede dejar vacio el Código del Libro.", MsgBoxStyle.OkOnly, Nothing)
                                SaveDocumentRow = False
                                Exit Function
                            End If

                            sSQL = QUERY_SELECT_TABLE_ASIENTO
                            dt = SqlHelper.ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                            If (dt IsNot Nothing) AndAlso dt.Rows.Count > 0 Then
                                If dt.Rows(0).Item(CO_BOOK).ToString.Trim <> String.Empty Then
                                    dSaldoLibro = dt.Rows(0).Item(CO_BOOK).ToString.Trim
                                End If
                            End If

                            sSQL = String.Format(QUERY_SELECT_BOOK_DOCUMENT_CO_ENCA + dSaldoLibro + CO_CLIENT, lcValueSql)
                            _CO_ENCA = SqlHelper.ExecuteScalar(sSQL, CONFIG.SystemConnectionString)
                            dgv.CurrentRow.Cells("CO_ENCA").Value = _CO_ENCA

                            Dim _linea_str As String
                            Dim _FIND As Integer
                            Dim _NU_CUEN As String
                            Dim dt1 As DataTable

                            Dim tipo_cb As New CLS_BookDataset(StringTable.a(-351904020), StringTable.a(-351904059) & lcValueSql & StringTable.a(-351904035) & lcCuenta.Replace("'", "''") & StringTable.a(-351904453))

                            If tipo_cb IsNot Nothing AndAlso tipo_cb.HeaderTable.Rows.Count > 0 Then
                                dgv.CurrentRow.Cells("CO_TIPO_ENCA").Value = tipo_cb.HeaderTable.Rows(0).Item(CO_TIPO_ENCA)
                            End If

                            _FIND = If(String.IsNullOrWhiteSpace(CStr(CallByName(CallByName(sender, StringTable.a(-351866758), CallType.Get), StringTable.a(-351866806), CallType.Get))), 0, CInt(CallByName(CallByName(sender, StringTable.a(-351866758), CallType.Get), StringTable.a(-351866806), CallType.Get)))

                            If _FIND = 0 Then
                                sSQL = String.Format(QUERY_SELECT_DB_BKD_FIELD_VA_MONT + dSaldoLibro + CO_CLIENT, lcValueSql)
                                dSaldo = SqlHelper.ExecuteScalar(sSQL, CONFIG.SystemConnectionString)

                            Else
                                _NU_CUEN = CallByName(sender, StringTable.a(-351904490), CallType.Get).ToString
                                _linea_str = String.Empty

                                sSQL = String.Format(QUERY_SELECT_CO_CAMPO, _NU_CUEN.Replace("'", "''"))
                                dt = SqlHelper.ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Rows(0).Item(CO_CAMPO).ToString.Trim <> String.Empty Then
                                    _linea_str = dt.Rows(0).Item(CO_CAMPO).ToString.Trim

                                    Dim _NU_LINE As String = dgv.CurrentRow.Cells(NU_LINE).Value.ToString

                                    sSQL = String.Format(QUERY_SELECT_VA_FISICO, _linea_str, _FIND, _NU_LINE.Replace("'", "''"))
                                    dt1 = SqlHelper.ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                                    If dt1 IsNot Nothing AndAlso dt1.Rows.Count > 0 Then
                                        Dim st_CO_ARTI As String = dt1.Rows(0).Item(CO_ARTI).ToString.Trim
                                        If lcValue = st_CO_ARTI Then
                                            dSaldo = dt1.Rows(0).Item(VA_FACT).ToString.Trim
                                        End If
                                    Else

                                        sSQL = String.Format(QUERY_SELECT_DB_BKD_FIELD_VA_MONT + dSaldoLibro + CO_CLIENT, lcValueSql)
                                        dSaldo = SqlHelper.ExecuteScalar(sSQL, CONFIG.SystemConnectionString)

                                    End If
                                End If
                            End If

                            dgv.CurrentRow.Cells(DB_BKD_FIELD_VA_MONT).Value = dSaldo

                            sSQL = String.Format(QUERY_SELECT_DB_BKD_FIELD_VA_FACT + dSaldoLibro + CO_CLIENT, lcValueSql)
                            dSaldoFact = SqlHelper.ExecuteScalar(sSQL, CONFIG.SystemConnectionString)
                            dgv.CurrentRow.Cells(DB_BKD_FIELD_VA_CAMB).Value = dSaldoFact

                        End If

                        Dim _CO_ARTI As String = Convert.ToString(sender.CurrentRow.Cells("CO_ARTI").Value).Trim

                        'no permitir duplicar linea en el documento presupuestario
                        Try
                            For Each dgr As DataGridViewRow In dgv.Rows
                                If dgr.Index <> dgv.CurrentRow.Index Then
                                    If Not IsDBNull(dgr.Cells("NU_DOCU").Value) Then

                                        If dgr.Cells("NU_DOCU").Value = lcValue Then
                                            If String.Compare(enca_cb.HeaderTable.Rows(0).Item("NU_ENCA"), .dtEnc.Rows(0).Item(StringTable.a(-351863927)), True) = 0 AndAlso _CO_ARTI <> "0" Then
                                                SaveDocumentRow = True
                                            Else
                                                MsgBox(String.Format("Repetido el Código '{0}'.", lcValue), MsgBoxStyle.OkOnly, Nothing)
                                                SaveDocumentRow = False
                                            End If
                                            Exit Function
                                        End If
                                    End If
                                End If
                            Next
                        Catch ex As Exception
                            MsgBox(String.Format("Error : {0} {1}", ex.Message, sSQL))
                            SaveDocumentRow = False
                            Exit Function
                        End Try

                        If String.Compare(enca_cb.HeaderTable.Rows(0).Item("NU_ENCA"), .dtEnc.Rows(0).Item(StringTable.a(-351863927)), True) = 0 Then
                            ComputeBookTotals(sender, e)
                        End If

                        If String.Compare(enca_cb.HeaderTable.Rows(0).Item("NU_ENCA"), .dtEnc.Rows(0).Item(StringTable.a(-351862866)), True) = 0 Then
                            ComputeBookTotals(sender, e)
                        End If

                        SaveDocumentRow = True
                        Exit Function
                    Else
                        MessageBox.Show(String.Format("CODIGO:'{0}', no es Valido." & vbCrLf, NU_DOCU_HEADER_TEXT))
                    End If
                End If

            Catch ex As Exception
                MsgBox(String.Format("Error : {0} {1}", ex.Message, sSQL))
            End Try


        End With
    End Function

    Private Shared Function ValidateDocumentRow(ByVal sender, ByVal e) As Boolean

        Dim dgv As DataGridView
        Dim sLibro As String
        Dim sArticulo As String

        Try

            dgv = DirectCast(e, DataGridView)

        Catch ex As Exception
            ValidateDocumentRow = True
            Exit Function
        End Try

        Try
            sLibro = Convert.ToString(sender.CurrentRow.Cells(StringTable.a(-351862975)).Value).Trim
            sArticulo = Convert.ToString(sender.CurrentRow.Cells("CO_ARTI").Value).Trim

            Dim bookDoc As New CLS_Book_Document(New CLS_Book().GetBook("DLOC"))
            bookDoc.SetNumDocto(1)

            If bookDoc.dtEnc IsNot Nothing AndAlso bookDoc.dtEnc.Rows.Count > 0 AndAlso bookDoc.dtEnc.Rows(0).Item(StringTable.a(-351862866)) = sLibro AndAlso Not String.IsNullOrEmpty(Convert.ToString(dgv.CurrentRow.Cells(StringTable.a(-351863444)).Value)) AndAlso dgv.CurrentRow.Cells(StringTable.a(-351863444)).Value.ToString.Trim <> String.Empty Then

                Dim dValor As Double = 0
                Dim dMinimo As Double = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351863976)).Value)
                Dim dMaximo As Double = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351863878)).Value)
                Dim dActual As Double = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351863950)).Value)
                dValor = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351863444)).Value)

                If dValor < 0 Then
                    MsgBox(StringTable.a(-351904903), MsgBoxStyle.OkOnly, Nothing)
                    ValidateDocumentRow = False
                    Exit Function
                End If

                If sArticulo = "0" Then
                    dgv.CurrentRow.Cells("VA_FACT").Value = dValor
                End If
            End If

            ValidateDocumentRow = True

        Catch ex As Exception
            MsgBox(String.Format(StringTable.a(-351904844), ex.Message), MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Function

    Private Shared Function CheckRowBalance(ByVal sender, ByVal e) As Boolean

        Dim dgv As DataGridView
        Dim sLibro As String

        Try

            dgv = DirectCast(e, DataGridView)

        Catch ex As Exception
            CheckRowBalance = True
            Exit Function
        End Try

        Try
            sLibro = Convert.ToString(sender.CurrentRow.Cells(StringTable.a(-351862975)).Value).Trim

            Dim bookDoc As New CLS_Book_Document(New CLS_Book().GetBook("DLOC"))
            bookDoc.SetNumDocto(1)

            If bookDoc.dtEnc IsNot Nothing Then
                If bookDoc.dtEnc.Rows.Count > 0 AndAlso bookDoc.dtEnc.Rows(0).Item(DB_BKD_FIELD_NU_BOOK) = sLibro AndAlso dgv.Columns(StringTable.a(-351864055)).Visible AndAlso Not String.IsNullOrEmpty(Convert.ToString(dgv.CurrentRow.Cells(StringTable.a(-351869328)).Value)) AndAlso dgv.CurrentRow.Cells(StringTable.a(-351869328)).Value.ToString.Trim <> String.Empty AndAlso Not String.IsNullOrEmpty(Convert.ToString(dgv.CurrentRow.Cells("VA_FACT").Value)) AndAlso dgv.CurrentRow.Cells("VA_FACT").Value.ToString.Trim <> String.Empty Then

                    Dim dValor As Double = 0
                    Dim dAnterior As Double = 0
                    Dim dMinimo As Double = 0
                    Dim dMaximo As Double = 0
                    Dim dActual As Double = 0

                    dAnterior = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351864055)).Value)
                    dActual = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351863950)).Value)
                    dValor = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351869328)).Value)

                    If dValor < 0 Then
                        MsgBox(StringTable.a(-351904792), MsgBoxStyle.OkOnly, Nothing)
                        CheckRowBalance = False
                        Exit Function
                    End If

                    dMinimo = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351863976)).Value)
                    dMaximo = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351863878)).Value)

                    If dMinimo > 0 AndAlso dMaximo > 0 Then
                        If dValor + (dActual - dAnterior) < dMinimo Then
                            MsgBox(StringTable.a(-351905244) & (dMinimo - (dActual - dAnterior)).ToString & StringTable.a(-351905278), MsgBoxStyle.OkOnly, Nothing)
                        End If
                        If dValor + (dActual - dAnterior) > dMaximo Then
                            MsgBox(StringTable.a(-351905244) & (dMaximo - (dActual - dAnterior)).ToString & StringTable.a(-351905175), MsgBoxStyle.OkOnly, Nothing)
                        End If
                    End If

                    dgv.CurrentRow.Cells(StringTable.a(-351869412)).Value = dValor
                End If
            End If

            CheckRowBalance = True

        Catch ex As Exception
            MsgBox(String.Format(StringTable.a(-351905202), ex.Message), MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Function

#End Region

End Class
