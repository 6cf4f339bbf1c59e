' Loads an inspection's analysis items into a form's stock-detail grid and fills the form's header
' from that inspection's document. SaveDocumentEntry first needs a baseline row for module 816
' that has a product, a supplier matching the header of document 1, and a load number in glkOF. It
' then picks the inspection to use, copies header fields into the form, and merges AnaliseItem
' rows into the grid's bound DataTable by a key column. Last, it recomputes three totals and hands
' off to CalculateLineTotals. It returns False on a load-number mismatch, an already-used origin
' or a caught error, and True on every other path, including when it stops early.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Partial Public Class xBook
    ''' <summary>
    ''' objModule is late-bound and must expose GetDataGridView, Form.GetControl/SetControl and
    ''' grdCargaItens; grdDetalheEstoque is only passed on to CalculateLineTotals.
    ''' </summary>
    Private Shared Function SaveDocumentEntry(ByVal objModule As Object, ByVal grdDetalheEstoque As Object) As Boolean
        Dim dgvDetalheEstoque As New DataGridView
        dgvDetalheEstoque = objModule.GetDataGridView
        Dim iRow1, iRow2 As Integer
        Dim sOFCarga As String
        Dim dtInsp As DataTable
        Dim lInspecaoID As Integer = 0
        Dim dtAnaliseprodutoId As New DataTable
        Dim dtAnaliseProducao As DataTable
        Dim dtEstoque As DataTable
        Dim drEstoque() As DataRow
        Dim dTotal, dTotalPerc1, dTotalPerc2 As Double
        Dim row4 As DataRow
        Dim drNovo As DataRow
        Dim dtEst As DataTable
        Dim sProdutoID As String = String.Empty
        dtAnaliseProducao = New DataTable

        Try
            ' The whole routine runs only when module 816 has a baseline row whose ProdutoID is
            ' not blank; otherwise it falls through to the final Return True.
            Dim dttAnaliseProducao = SqlHelper.ExecuteDatatable(" SELECT * FROM Analise_Baseline B WHERE B.ModuloID = 816 ", CONFIG.SystemConnectionString)
            dtAnaliseProducao = dttAnaliseProducao

            If Not dtAnaliseProducao Is Nothing Then
                If dtAnaliseProducao.Rows.Count > 0 AndAlso dtAnaliseProducao.Rows(0)("ProdutoID").ToString.Trim <> String.Empty Then

                    ' The supplier check reads the header (dtEnc) of document number 1 of this
                    ' book.
                    Dim cls As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(StringTable.a(-351864213)))
                    cls.SetNumDocto(1)

                    '------Valida Fornecedor------
                    Dim _fornecedor As String = objModule.Form.GetControl("glkFornecedor").ToString.Trim
                    ' A blank supplier, or one equal to the table's marker value, stops with a
                    ' notice but still returns True.
                    If _fornecedor = String.Empty Or _fornecedor = StringTable.a(-351862900) Then
                        MessageBox.Show("É necessário informar o Fornecedor para prosseguir!", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return True
                    Else
                        ' Rows(0) assumes the header has a row; if it doesn't, the exception is
                        ' reported by the catch and the function returns False. The supplier may
                        ' match either of two header columns; if neither matches, nothing happens
                        ' and True is returned.
                        If (cls.dtEnc.Rows(0)(StringTable.a(-351864239)) = _fornecedor) Or (cls.dtEnc.Rows(0)(StringTable.a(-351864254)) = _fornecedor) Then

                            sOFCarga = objModule.Form.GetControl("glkOF").ToString.Trim
                            If sOFCarga <> String.Empty AndAlso sOFCarga <> String.Empty Then

                                Dim lInspecaoID_Detalhe As Integer = 0
                                ' An untagged active row (Nothing) compares equal to the empty
                                ' string under VB's late-bound comparison, so it takes the Else
                                ' branch.
                                If objModule.grdCargaItens.ActiveRow.Tag <> String.Empty Then
                                    dtInsp = New DataTable
                                    lInspecaoID_Detalhe = Convert.ToInt32(objModule.grdCargaItens.ActiveRow.Tag)

                                    ' The tag holds an InspecaoID; its row's first column is
                                    ' compared with the load number typed in glkOF.
                                    dtInsp = SqlHelper.ExecuteDatatable(String.Format("SELECT *  FROM Inspecao I WHERE I.InspecaoID = {0}", lInspecaoID_Detalhe), CONFIG.SystemConnectionString)
                                    If Not dtInsp Is Nothing AndAlso dtInsp.Rows.Count > 0 Then
                                        ' glkOF is overwritten with the stored value before the
                                        ' comparison, so the form shows it even when the check
                                        ' fails.
                                        objModule.Form.SetControl("glkOF", dtInsp.Rows(0)(0).ToString)
                                        If dtInsp.Rows(0)(0).ToString <> sOFCarga Then
                                            MsgBox(StringTable.a(-351911306) & dtInsp.Rows(0)(0).ToString)
                                            Return False
                                        ElseIf dtInsp.Rows(0)(0).ToString = sOFCarga Then
                                            ' A matching tagged row returns True at once, without
                                            ' loading header fields or items.
                                            Return True
                                        End If
                                    End If
                                Else
                                    ' With no tag, a scalar from the table query, keyed by the
                                    ' load number, decides whether to check reuse; if it is
                                    ' positive and any inspection already names this load as
                                    ' InspecaoOrigemID, the attempt is refused.
                                    lInspecaoID = CInt(SqlHelper.ExecuteScalar(String.Format(StringTable.a(-351911256), Convert.ToInt64(sOFCarga)), CONFIG.SystemConnectionString))
                                    If lInspecaoID > 0 AndAlso CInt(SqlHelper.ExecuteScalar(String.Format("SELECT COUNT(*) FROM Inspecao I WHERE I.InspecaoOrigemID = {0}", Convert.ToInt64(sOFCarga)), CONFIG.SystemConnectionString)) > 0 Then
                                        MsgBox("Este documento já foi utilizado como origem. Não é possível realizar uma nova tentativa!")
                                        Return False
                                    End If
                                End If

                                ' Picks an inspection that shares the load's
                                ' RevisaoItemInspecionadoID; the CASE puts the load's own
                                ' InspecaoID first, so it wins when it exists, and otherwise the
                                ' lowest InspecaoID in that group is used.
                                lInspecaoID = CInt(SqlHelper.ExecuteScalar(String.Format("SELECT TOP 1 InspecaoID FROM Inspecao WHERE RevisaoItemInspecionadoID = (SELECT RevisaoItemInspecionadoID FROM Inspecao WHERE InspecaoID = {0}) ORDER BY CASE WHEN InspecaoID = {0} THEN 0 ELSE 1 END, InspecaoID", Convert.ToInt64(sOFCarga)), CONFIG.SystemConnectionString))
                                dtAnaliseprodutoId = SqlHelper.ExecuteDatatable(String.Format("SELECT *  FROM Inspecao I WHERE I.InspecaoID = {0}", lInspecaoID), CONFIG.SystemConnectionString)
                                If Not dtAnaliseprodutoId Is Nothing AndAlso dtAnaliseprodutoId.Rows.Count > 0 Then
                                    ' The first column of that inspection row becomes sProdutoID,
                                    ' or an empty string when it is DBNull; it later selects which
                                    ' source column feeds the quantity.
                                    sProdutoID = CStr(IIf(IsDBNull(dtAnaliseprodutoId.Rows(0)(0)), String.Empty, dtAnaliseprodutoId.Rows(0)(0).ToString))
                                End If

                                ' The header comes from a second book's document numbered by the
                                ' chosen inspection.
                                Dim clsDoc As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(StringTable.a(-351864227)))
                                clsDoc.SetNumDocto(lInspecaoID)
                                If Not clsDoc.dtEnc Is Nothing AndAlso clsDoc.dtEnc.Rows.Count > 0 Then

                                    ' These three fields and the one written after the conditional
                                    ' block are always copied; the others are copied only while
                                    ' the control still holds the table's marker value, so user
                                    ' entries are kept.
                                    objModule.Form.SetControl(StringTable.a(-351904079), clsDoc.dtEnc.Rows(0)(StringTable.a(-351904079)))
                                    objModule.Form.SetControl(StringTable.a(-351911869), clsDoc.dtEnc.Rows(0)(StringTable.a(-351911869)))
                                    objModule.Form.SetControl(StringTable.a(-351911847), clsDoc.dtEnc.Rows(0)(StringTable.a(-351911847)))

                                    If objModule.Form.GetControl(StringTable.a(-351905297)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905297), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905297)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351905686)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905686), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905686)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351905728)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905728), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905728)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351911764)).ToString.Trim = StringTable.a(-351862900) Then
                                        ' Here the control and the source column have different
                                        ' keys, as at the second such pair further down.
                                        objModule.Form.SetControl(StringTable.a(-351911764), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905783)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351905770)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905770), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905770)))
                                    End If

                                    objModule.Form.SetControl(StringTable.a(-351905756), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905756)))

                                    If objModule.Form.GetControl(StringTable.a(-351905604)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905604), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905604)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351905707)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905707), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905707)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351905647)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905647), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905647)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351905632)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905632), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905632)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351905617)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905617), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905617)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351911805)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351911805), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905740)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351864015)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351864015), clsDoc.dtEnc.Rows(0)(StringTable.a(-351864015)))
                                    End If

                                    If objModule.Form.GetControl(StringTable.a(-351905566)).ToString.Trim = StringTable.a(-351862900) Then
                                        objModule.Form.SetControl(StringTable.a(-351905566), clsDoc.dtEnc.Rows(0)(StringTable.a(-351905566)))
                                    End If

                                    ' The grid must be bound to a DataTable; new item rows are
                                    ' added to it directly.
                                    dtEstoque = CType(dgvDetalheEstoque.DataSource, DataTable)
                                    drEstoque = dtEstoque.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                                    ' Source items are loaded only when the bound table has no
                                    ' current rows (Select with an empty filter returns them all);
                                    ' otherwise existing lines are kept and only the totals below
                                    ' are recomputed.
                                    If drEstoque.Count = 0 Then
                                        If Not drEstoque Is Nothing AndAlso drEstoque.Length > 0 Then
                                            For Each drDel As DataRow In drEstoque
                                                drDel.Delete()
                                            Next
                                        End If

                                        ' Items are fetched by AnaliseId equal to the chosen
                                        ' InspecaoID.
                                        Dim sSql As String = String.Format("SELECT * FROM AnaliseItem I WHERE I.AnaliseId = {0}", lInspecaoID)
                                        dtEst = New DataTable
                                        dtEst = SqlHelper.ExecuteDatatable(sSql, CONFIG.SystemConnectionString)
                                        If Not dtEst Is Nothing AndAlso dtEst.Rows.Count > 0 Then
                                            For iRow1 = 0 To dtEst.Rows.Count - 1
                                                drNovo = dtEstoque.NewRow
                                                drNovo(StringTable.a(-351862812)) = dtEst.Rows(iRow1)(StringTable.a(-351862812))
                                                ' For the product value matched here, the quantity
                                                ' is taken from an alternate source column instead.
                                                If sProdutoID = StringTable.a(-351863452) Then
                                                    drNovo(StringTable.a(-351862812)) = dtEst.Rows(iRow1)(StringTable.a(-351863915))
                                                End If
                                                drNovo(StringTable.a(-351862819)) = dtEst.Rows(iRow1)(StringTable.a(-351862819))
                                                drNovo(StringTable.a(-351874882)) = dtEst.Rows(iRow1)(StringTable.a(-351874882))
                                                drNovo(StringTable.a(-351863465)) = dtEst.Rows(iRow1)(StringTable.a(-351863465))
                                                drNovo(StringTable.a(-351863611)) = dtEst.Rows(iRow1)(StringTable.a(-351863611))
                                                drNovo(StringTable.a(-351864032)) = dtEst.Rows(iRow1)(StringTable.a(-351864032))
                                                ' The two percentage amounts and the line total all
                                                ' scale by unit value times quantity: with quantity
                                                ' 10, unit 2, and percentages 50 and 25, they come
                                                ' to 10, 5 and 20.
                                                drNovo(StringTable.a(-351864737)) = dtEst.Rows(iRow1)(StringTable.a(-351863611)) / 100 * drNovo(StringTable.a(-351863465)) * drNovo(StringTable.a(-351862812))
                                                drNovo(StringTable.a(-351864660)) = dtEst.Rows(iRow1)(StringTable.a(-351864032)) / 100 * drNovo(StringTable.a(-351863465)) * drNovo(StringTable.a(-351862812))
                                                drNovo(StringTable.a(-351864691)) = drNovo(StringTable.a(-351863465)) * drNovo(StringTable.a(-351862812))

                                                Dim bEncontrado As Boolean = False
                                                ' Merging works by key: each grid row whose key cell
                                                ' equals the new row's key gets the quantity and the
                                                ' three amounts added in place. Because the grid is
                                                ' bound to dtEstoque, rows added earlier in this
                                                ' loop can also be matched by later items with the
                                                ' same key.
                                                For iRow2 = 0 To dgvDetalheEstoque.Rows.Count - 1
                                                    If dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351862819)).Value = drNovo(StringTable.a(-351862819)) Then
                                                        dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351862812)).Value = CDbl(dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351862812)).Value.ToString) + CDbl(drNovo(StringTable.a(-351862812)).ToString)
                                                        dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351864737)).Value = CDbl(dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351864737)).Value.ToString) + CDbl(drNovo(StringTable.a(-351864737)).ToString)
                                                        dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351864660)).Value = CDbl(dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351864660)).Value.ToString) + CDbl(drNovo(StringTable.a(-351864660)).ToString)
                                                        dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351864691)).Value = CDbl(dgvDetalheEstoque.Rows(iRow2).Cells(StringTable.a(-351864691)).Value.ToString) + CDbl(drNovo(StringTable.a(-351864691)).ToString)
                                                        bEncontrado = True
                                                    End If
                                                Next

                                                ' A row is added only when no key matched and the
                                                ' quantity is above zero, so items with zero
                                                ' quantity never create a line.
                                                If Not bEncontrado AndAlso drNovo(StringTable.a(-351862812)) > 0 Then
                                                    dtEstoque.Rows.Add(drNovo)
                                                End If
                                            Next
                                        End If
                                    End If

                                    ' The totals are summed over every row of the bound table, old
                                    ' and new, not only over the items just loaded.
                                    dTotal = 0
                                    dTotalPerc1 = 0
                                    dTotalPerc2 = 0
                                    For Each row4 In dtEstoque.Rows
                                        dTotalPerc1 += CDbl(row4(StringTable.a(-351864737)))
                                        dTotalPerc2 += CDbl(row4(StringTable.a(-351864660)))
                                        dTotal += CDbl(row4(StringTable.a(-351864691)))
                                    Next

                                    ' These three controls also appear in the conditional header
                                    ' copy above; the computed totals overwrite whatever was
                                    ' copied there.
                                    objModule.Form.SetControl(StringTable.a(-351905770), dTotal)
                                    objModule.Form.SetControl(StringTable.a(-351911764), dTotalPerc1)
                                    objModule.Form.SetControl(StringTable.a(-351864015), dTotalPerc2)

                                    ' CalculateLineTotals runs only on this success path, after
                                    ' the grid and totals are updated.
                                    CalculateLineTotals(objModule, grdDetalheEstoque)
                                    Return True
                                End If

                                ' Reached when the chosen document has no header row; after the
                                ' notice, control falls through to the final Return True.
                                MsgBox(StringTable.a(-351911722) & sOFCarga)
                            End If

                        End If
                    End If

                End If
            End If

            ' Every path that did not return earlier ends here with True, including a missing
            ' baseline, a supplier mismatch and an empty load number.
            Return True
        Catch ex As Exception
            ' After the message, control reaches End Function without a Return, so VB returns the
            ' Boolean default, False.
            MsgBox("Não foi possível incluir o Item no Estoque. Erro: " & ex.Message)
        End Try

    End Function

End Class
