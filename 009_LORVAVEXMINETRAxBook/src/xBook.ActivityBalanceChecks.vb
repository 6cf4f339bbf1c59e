Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Windows.Forms
Partial Public Class xBook
#Region "Validaciones"
    ''' <summary>
    ''' Validaciones y Calculos para el objeto DataGridView de libro de proyecto
    ''' </summary>
    ''' <param name="objetoUsuario">Objeto formulario de libro de proyecto</param>
    ''' <param name="objetoGV">Objeto DataGridView (gvDetails)</param>
    ''' <returns>Boolean</returns>
    Private Shared Function ValidateBookRow(ByVal objetoUsuario As Object, ByVal objetoGV As Object) As Boolean
        Dim dgv As DataGridView
        Dim cantSolActv As Double = 0
        Dim cantProyActv As Double = 0
        Dim cantReaActv As String = String.Empty
        Dim cantTempActv As Double = 0
        Dim cantTempProActv As Double = 0
        Dim strSql As String = String.Empty
        Dim TmpTable As String = String.Empty
        Try
            '1. Objeto DataGridView
            dgv = objetoGV
        Catch ex As Exception
            Return True
        End Try
        '2. Objeto Encabezado
        Dim doc As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(StringTable.a(-351864213))) : doc.SetNumDocto(1)
        'Validacion 1: Id de la Unidad (Debe existir)
        Dim quantityU As String = CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351862975)).ToString().Trim
        If quantityU = String.Empty Or quantityU = StringTable.a(-351862900) Then
            MessageBox.Show(StringTable.a(-351903995), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Try
            If Not IsDBNull(dgv.CurrentRow.Cells(StringTable.a(-351862819)).Value) AndAlso Not (String.IsNullOrEmpty(dgv.CurrentRow.Cells(StringTable.a(-351862819)).Value)) Then
                If Not (dgv.CurrentRow.Cells(StringTable.a(-351862819)).Value.ToString().Trim() = String.Empty) Then
                    Dim idact As String = dgv.CurrentRow.Cells(StringTable.a(-351862819)).Value
                    Dim cantmto As Double
                    Try
                        cantmto = CDbl(dgv.CurrentRow.Cells(StringTable.a(-351862812)).Value)
                    Catch ex As Exception
                        cantmto = 0
                    End Try
                    If CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get) IsNot Nothing Then
                        Dim idun As String = CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351862975)).ToString().Trim
                        Dim typ As String = CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351903885)).ToString().Trim
                        If typ = String.Empty Then
                            typ = StringTable.a(-351862900)
                        End If

                        Dim tabla As String = String.Format(StringTable.a(-351903933), StringTable.a(-351862975), idun)
                        Dim colum As String
                        Try
                            colum = CStr(New CLS_BookDataset(StringTable.a(-351914475), tabla).HeaderTable.Rows(0)(StringTable.a(-351914387)))
                        Catch ex As Exception
                            MsgBox(String.Format(StringTable.a(-351914431), ex.Message, tabla), MsgBoxStyle.OkOnly)
                            Return False
                        End Try

                        strSql = StringTable.a(-351863355)
                        Dim dtTmp As DataTable = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                        If dtTmp IsNot Nothing AndAlso dtTmp.Rows.Count > 0 AndAlso dtTmp.Rows(0)(StringTable.a(-351863669)).ToString().Trim() <> String.Empty Then
                            TmpTable = dtTmp.Rows(0)(StringTable.a(-351863669)).ToString().Trim()
                        End If

                        strSql = String.Format(StringTable.a(-351914347), typ, idact, idun)
                        cantSolActv = CDbl(SqlHelper.ExecuteScalar(strSql, CONFIG.SystemConnectionString))
                        strSql = String.Format(String.Concat(StringTable.a(-351914621), TmpTable, StringTable.a(-351863655)), idact)
                        cantProyActv = CDbl(SqlHelper.ExecuteScalar(strSql, CONFIG.SystemConnectionString))
                        strSql = String.Format(String.Concat(StringTable.a(-351904202), TmpTable, StringTable.a(-351863655)), idact)
                        cantReaActv = CStr(SqlHelper.ExecuteScalar(strSql, CONFIG.SystemConnectionString))
                        dgv.CurrentRow.Cells(StringTable.a(-351904233)).Value = cantReaActv
                        strSql = String.Format(String.Concat(StringTable.a(-351904151), TmpTable, StringTable.a(-351863655)), idact)
                        cantTempActv = CDbl(SqlHelper.ExecuteScalar(strSql, CONFIG.SystemConnectionString))
                        strSql = String.Format(String.Concat(StringTable.a(-351904177), TmpTable, StringTable.a(-351863655)), idact)
                        cantTempProActv = CDbl(SqlHelper.ExecuteScalar(strSql, CONFIG.SystemConnectionString))
                        'Tipo Documento
                        Dim tDoc As String = Functions.GetHeaderTableName(StringTable.a(-351864227))
                        Dim nDoc As String = CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351864297)).ToString().Trim
                        If String.IsNullOrEmpty(tDoc) Then
                            dgv.CurrentRow.Cells(StringTable.a(-351863611)).Value = cantTempActv
                            dgv.CurrentRow.Cells(StringTable.a(-351864032)).Value = cantTempProActv
                        ElseIf nDoc.Length = 0 Then
                            dgv.CurrentRow.Cells(StringTable.a(-351863611)).Value = cantTempActv
                            dgv.CurrentRow.Cells(StringTable.a(-351864032)).Value = cantTempProActv
                        End If

                        Try
                            For Each fila As DataGridViewRow In dgv.Rows
                                If fila.Index <> dgv.CurrentRow.Index AndAlso Not IsDBNull(fila.Cells(StringTable.a(-351862819)).Value) AndAlso fila.Cells(StringTable.a(-351862819)).Value = idact Then
                                    MsgBox(String.Format(StringTable.a(-351904689), idact), MsgBoxStyle.OkOnly)
                                    Return False
                                End If
                            Next
                        Catch ex As Exception
                            MsgBox(String.Format(StringTable.a(-351914503), ex.Message, strSql), MsgBoxStyle.OkOnly)
                            Return False
                        End Try

                        Dim dt As DataTable
                        Dim row As DataRow
                        Dim dtUsado As DataTable
                        Dim rowUsado As DataRow

                        If colum.ToUpper() = StringTable.a(-351869048) Then
                            strSql = String.Format(String.Concat(StringTable.a(-351915004), TmpTable, StringTable.a(-351863655)), idact)
                            dt = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                row = dt.Rows(0)
                                cantProyActv = CDbl(row(StringTable.a(-351914914))) + cantSolActv
                                If cantmto > cantProyActv Then
                                    MessageBox.Show(String.Format(StringTable.a(-351914831), idact, cantProyActv), StringTable.a(-351874553), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    dgv.CurrentRow.Cells(StringTable.a(-351862812)).Value = cantProyActv
                                    If cantProyActv <= 0 Then
                                        dgv.CurrentRow.Cells(StringTable.a(-351862812)).Value = 0
                                    End If
                                    Return False
                                End If
                                dgv.CurrentRow.Cells(StringTable.a(-351863465)).Value = Math.Round(CDbl(row(StringTable.a(-351914775))) / CDbl(row(StringTable.a(-351914914))), 5)
                                If cantProyActv = cantmto Then
                                    dgv.CurrentRow.Cells(StringTable.a(-351863465)).Value = CDbl(row(StringTable.a(-351914775))) / cantmto
                                End If
                                ProcessOutflowRow(objetoUsuario, objetoGV)
                            Else
                                Return False
                            End If

                            Dim idDoc As Integer = CInt(doc.dtEnc.Rows(0)(StringTable.a(-351914760)).ToString())
                            If CDbl(idun) = idDoc Then
                                Dim numDoc As Integer = CInt(CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351914812)).ToString().Trim)
                                strSql = String.Format(StringTable.a(-351914790), numDoc.ToString(), idact, doc.dtEnc.Rows(0)(StringTable.a(-351864239)))
                                dt = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                    Dim cantUsada As Double = 0
                                    Dim cantDoc As Double = 0
                                    Dim saldo As Double = 0
                                    row = dt.Rows(0)
                                    cantDoc = CDbl(row(StringTable.a(-351862812)))
                                    strSql = String.Format(StringTable.a(-351915482), numDoc.ToString(), idact, idDoc.ToString(), typ)
                                    dtUsado = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                                    If dtUsado IsNot Nothing AndAlso dtUsado.Rows.Count > 0 Then
                                        rowUsado = dtUsado.Rows(0)
                                        Try
                                            cantUsada = CDbl(rowUsado(StringTable.a(-351862812)))
                                        Catch ex As Exception
                                            cantUsada = 0
                                        End Try
                                    End If
                                    saldo = cantDoc - cantUsada
                                    If cantmto > saldo Then
                                        If saldo > 0 Then
                                            MsgBox(String.Format(StringTable.a(-351915728), saldo.ToString()), MsgBoxStyle.OkOnly)
                                            dgv.CurrentRow.Cells(StringTable.a(-351862812)).Value = saldo
                                        Else
                                            MsgBox(StringTable.a(-351915748), MsgBoxStyle.OkOnly)
                                            Return False
                                        End If
                                    End If
                                    dgv.CurrentRow.Cells(StringTable.a(-351863465)).Value = Math.Round(row(StringTable.a(-351863465)), 5)
                                Else
                                    MsgBox(StringTable.a(-351915614), MsgBoxStyle.OkOnly)
                                    Return False
                                End If
                            End If
                        End If

                        If colum.ToUpper() = StringTable.a(-351867783) Then
                            Dim idDocA As Integer = CInt(IIf(doc.dtEnc.Rows(0)(StringTable.a(-351915552)).ToString().Trim() = String.Empty, 0, doc.dtEnc.Rows(0)(StringTable.a(-351915552)).ToString()))
                            Dim idDocB As Integer = CInt(IIf(doc.dtEnc.Rows(0)(StringTable.a(-351864239)).ToString().Trim() = String.Empty, 0, doc.dtEnc.Rows(0)(StringTable.a(-351864239)).ToString()))
                            Dim idDocC As Integer = CInt(IIf(doc.dtEnc.Rows(0)(StringTable.a(-351864254)).ToString().Trim() = String.Empty, 0, doc.dtEnc.Rows(0)(StringTable.a(-351864254)).ToString()))
                            Dim tipoAux1 As Integer = 14
                            Dim tipoAux2 As Integer = 15
                            If CDbl(idun) = idDocA Then
                                Dim numDocA As Integer = CInt(CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351915540)).ToString().Trim)
                                strSql = String.Format(StringTable.a(-351915584), numDocA.ToString(), idact, doc.dtEnc.Rows(0)(StringTable.a(-351915834)))
                                dt = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                    Dim cantUsadaA As Double = 0
                                    Dim cantDocA As Double = 0
                                    Dim saldoA As Double = 0
                                    row = dt.Rows(0)
                                    cantDocA = CDbl(row(StringTable.a(-351862812)))
                                    typ = CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351915822)).ToString().Trim
                                    strSql = String.Format(StringTable.a(-351912158), numDocA.ToString(), idact.ToString(), idDocA.ToString(), typ.ToString())
                                    dtUsado = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                                    If dtUsado IsNot Nothing AndAlso dtUsado.Rows.Count > 0 Then
                                        rowUsado = dtUsado.Rows(0)
                                        Try
                                            cantUsadaA = CDbl(rowUsado(StringTable.a(-351862812)))
                                        Catch ex As Exception
                                            cantUsadaA = 0
                                        End Try
                                    End If
                                    saldoA = cantDocA - cantUsadaA
                                    If cantmto > saldoA Then
                                        If saldoA > 0 Then
                                            MsgBox(String.Format(StringTable.a(-351915728), saldoA.ToString()), MsgBoxStyle.OkOnly)
                                            dgv.CurrentRow.Cells(StringTable.a(-351862812)).Value = saldoA
                                        Else
                                            MsgBox(StringTable.a(-351915748), MsgBoxStyle.OkOnly)
                                            Return False
                                        End If
                                    End If
                                    dgv.CurrentRow.Cells(StringTable.a(-351863465)).Value = Math.Round(row(StringTable.a(-351863465)), 5)
                                Else
                                    MsgBox(StringTable.a(-351912397), MsgBoxStyle.OkOnly)
                                    Return False
                                End If
                            End If

                            If CDbl(idun) = idDocB Or CDbl(idun) = idDocC Then
                                strSql = String.Format(StringTable.a(-351912338), TmpTable, idact)
                                dt = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                                Dim precio As Double = 0
                                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                    If dgv.CurrentRow.Cells(StringTable.a(-351863465)).Value.ToString().Trim() = String.Empty Then
                                        precio = CDbl(dt.Rows(0)(0).ToString())
                                        dgv.CurrentRow.Cells(StringTable.a(-351863465)).Value = precio
                                    End If
                                Else
                                    Return False
                                End If
                            End If

                            If CDbl(idun) = tipoAux1 Or CDbl(idun) = tipoAux2 Then
                                Dim numDocT As Integer = CInt(CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351915540)).ToString().Trim)
                                strSql = String.Format(StringTable.a(-351915584), numDocT.ToString(), idact, StringTable.a(-351912264))
                                dt = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                    Dim cantUsadaT As Double = 0
                                    Dim cantDocT As Double = 0
                                    Dim saldoT As Double = 0
                                    row = dt.Rows(0)
                                    cantDocT = CDbl(row(StringTable.a(-351862812)))
                                    typ = CallByName(CallByName(objetoUsuario, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351915822)).ToString().Trim
                                    strSql = String.Format(StringTable.a(-351912158), numDocT.ToString(), idact.ToString(), CInt(CDbl(idun)), typ.ToString())
                                    dtUsado = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
                                    If dtUsado IsNot Nothing AndAlso dtUsado.Rows.Count > 0 Then
                                        rowUsado = dtUsado.Rows(0)
                                        Try
                                            cantUsadaT = CDbl(rowUsado(StringTable.a(-351862812)))
                                        Catch ex As Exception
                                            cantUsadaT = 0
                                        End Try
                                    End If
                                    saldoT = cantDocT - cantUsadaT
                                    If cantmto > saldoT Then
                                        If saldoT > 0 Then
                                            MsgBox(String.Format(StringTable.a(-351915728), saldoT.ToString()), MsgBoxStyle.OkOnly)
                                            dgv.CurrentRow.Cells(StringTable.a(-351862812)).Value = saldoT
                                        Else
                                            MsgBox(StringTable.a(-351915748), MsgBoxStyle.OkOnly)
                                            Return False
                                        End If
                                    End If
                                    dgv.CurrentRow.Cells(StringTable.a(-351863465)).Value = Math.Round(row(StringTable.a(-351863465)), 5)
                                Else
                                    MsgBox(StringTable.a(-351912397), MsgBoxStyle.OkOnly)
                                    Return False
                                End If
                            End If
                        End If
                        Return True
                    End If
                    MessageBox.Show(String.Format(StringTable.a(-351912317), StringTable.a(-351904986)))
                End If
            End If
        Catch ex As Exception
            MsgBox(String.Format(StringTable.a(-351912220), ex.Message, strSql), MsgBoxStyle.OkOnly)
        End Try
        Return False
    End Function

#End Region
End Class
