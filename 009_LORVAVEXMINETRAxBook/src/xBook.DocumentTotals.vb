#Region "Imports"

Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

#End Region

Partial Public Class xBook


#Region "PRIVATE METHODS"

#Region "TOTALES"
    Private Shared Function ComputeBookTotals(ByVal formDetail As Object, ByVal gr As Object) As Boolean

        Dim grdDet As DataGridView
        Dim strIDOC As String
        Dim strWHLO As String
        Dim TIPO_DESCUENTO As String
        Dim TIPO_IMPUESTO As String

        Dim subtotal As Double
        Dim descuento As Double
        Dim total As Double
        Dim TOTAL_DESCUENTO As Double

        Dim PRECIO As Double
        Dim CANTIDAD As Double
        Dim PRECIO_BRUTO As Double
        Dim PORC_IMPUESTO As Double
        Dim PORC_IMPUESTO_LINEA As Double
        Dim PORC_CARGO_LINEA As Double
        Dim VALOR_IMPUESTO As Double
        Dim VALOR_CARGO As Double

        Try
            Try
                grdDet = gr
            Catch
                Return True
            End Try

            Dim objBOOK As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(StringTable.GetString(-351862953)))

            objBOOK.SetNumDocto(1)
            strIDOC = CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351862975)).ToString.Trim
            strWHLO = CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351862854)).ToString.Trim

            'NO SE GUARDA UN REGISTRO SIN IDENTIFICADOR
            If strIDOC = String.Empty Or strIDOC = StringTable.GetString(-351862900) Then
                MessageBox.Show(StringTable.GetString(-351903995), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Return True
            End If

            Dim impuesto1 As Double = 0.0
            Dim impuestoLineas As Double = 0.0
            Dim cargos As Double = 0.0

            VALOR_IMPUESTO = 0.0
            VALOR_CARGO = 0.0
            subtotal = 0.0
            total = 0.0
            descuento = 0.0
            TOTAL_DESCUENTO = 0.0

            TIPO_DESCUENTO = CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905381)).ToString.Trim

            If Not String.IsNullOrEmpty(CStr(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905297)))) Then

                TOTAL_DESCUENTO = CDbl(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905297)))
            End If

            PRECIO = 0.0
            CANTIDAD = 0.0
            PRECIO_BRUTO = 0.0

            'SOLO SI LA FILA ACTUAL TIENE DATOS
            If Convert.ToString(grdDet.CurrentRow.Cells(StringTable.GetString(-351862812)).Value).Trim <> String.Empty _
                AndAlso Convert.ToString(grdDet.CurrentRow.Cells(StringTable.GetString(-351863465)).Value).Trim <> String.Empty _
                AndAlso Not IsDBNull(grdDet.CurrentRow.Cells(StringTable.GetString(-351862812)).Value) _
                AndAlso Not IsDBNull(grdDet.CurrentRow.Cells(StringTable.GetString(-351863465)).Value) Then

                If Not ValidateGridRow(formDetail, gr) Then
                    Return False
                End If

                If objBOOK.dtEnc.Rows(0)(StringTable.GetString(-351863927)) = strIDOC _
                    OrElse objBOOK.dtEnc.Rows(0)(StringTable.GetString(-351905281)) = strIDOC _
                    OrElse objBOOK.dtEnc.Rows(0)(StringTable.GetString(-351905334)) = strIDOC _
                    OrElse objBOOK.dtEnc.Rows(0)(StringTable.GetString(-351905319)) = strIDOC Then

                    PRECIO = CDbl(grdDet.CurrentRow.Cells(StringTable.GetString(-351862812)).Value)

                ElseIf objBOOK.dtEnc.Rows(0)(StringTable.GetString(-351862866)) = strIDOC Then

                    PRECIO = CDbl(grdDet.CurrentRow.Cells(StringTable.GetString(-351863444)).Value)

                End If

                CANTIDAD = CDbl(grdDet.CurrentRow.Cells(StringTable.GetString(-351863465)).Value)

                TIPO_IMPUESTO = CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905756)).ToString.Trim

                Try
                    PORC_IMPUESTO = CDbl(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                        StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905740)).ToString.Trim)
                Catch
                    PORC_IMPUESTO = 0.0
                End Try

                Try
                    impuesto1 = CDbl(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                        StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905783)).ToString.Trim)
                Catch
                    impuesto1 = 0.0
                End Try

                'PRECIO BRUTO DE LA FILA
                PRECIO_BRUTO = PRECIO * CANTIDAD
                grdDet.CurrentRow.Cells(StringTable.GetString(-351864691)).Value = System.Math.Round(PRECIO_BRUTO, 5)

                PORC_IMPUESTO_LINEA = 0.0
                PORC_CARGO_LINEA = 0.0

                If Not IsDBNull(grdDet.CurrentRow.Cells(StringTable.GetString(-351863611)).Value) Then
                    PORC_IMPUESTO_LINEA = CDbl(grdDet.CurrentRow.Cells(StringTable.GetString(-351863611)).Value)
                End If

                If Not IsDBNull(grdDet.CurrentRow.Cells(StringTable.GetString(-351864032)).Value) Then
                    PORC_CARGO_LINEA = CDbl(grdDet.CurrentRow.Cells(StringTable.GetString(-351864032)).Value)
                End If

                VALOR_IMPUESTO = System.Math.Round(PORC_IMPUESTO_LINEA / 100 * (PRECIO * CANTIDAD), 5)
                VALOR_CARGO = System.Math.Round(PORC_CARGO_LINEA / 100 * (PRECIO * CANTIDAD), 5)

                grdDet.CurrentRow.Cells(StringTable.GetString(-351864737)).Value = VALOR_IMPUESTO
                grdDet.CurrentRow.Cells(StringTable.GetString(-351864660)).Value = VALOR_CARGO

                Dim impuestoFila As Double = 0.0
                Dim cargoFila As Double = 0.0

                'SUMA DE TODAS LAS FILAS
                For Each row As DataGridViewRow In grdDet.Rows
                    Dim brutoFila As Double

                    Try
                        brutoFila = CDbl(row.Cells(StringTable.GetString(-351864691)).Value)
                    Catch
                        brutoFila = 0.0
                    End Try

                    Try
                        impuestoFila = CDbl(row.Cells(StringTable.GetString(-351864737)).Value)
                    Catch
                        impuestoFila = 0.0
                    End Try

                    Try
                        cargoFila = CDbl(row.Cells(StringTable.GetString(-351864660)).Value)
                    Catch
                        cargoFila = 0.0
                    End Try

                    subtotal += brutoFila
                    impuestoLineas += impuestoFila
                    cargos += cargoFila
                Next

                'DESCUENTO DE CABECERA
                Select Case TIPO_DESCUENTO
                    Case StringTable.GetString(-351862900)
                        descuento = 0.0
                    Case StringTable.GetString(-351906982)
                        descuento = subtotal * (TOTAL_DESCUENTO / 100)
                    Case StringTable.GetString(-351906910)
                        descuento = TOTAL_DESCUENTO
                End Select

                'IMPUESTO DE CABECERA
                If TIPO_IMPUESTO = StringTable.GetString(-351906982) Then
                    impuesto1 = (subtotal - descuento) * (PORC_IMPUESTO / 100)
                    CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                        StringTable.GetString(-351863382), CallType.Method, StringTable.GetString(-351905783), True)
                End If

                If TIPO_IMPUESTO = StringTable.GetString(-351906910) Then
                    impuesto1 = impuestoLineas
                    CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                        StringTable.GetString(-351863382), CallType.Method, StringTable.GetString(-351905783), True)
                End If

                If TIPO_IMPUESTO = StringTable.GetString(-351906902) Then
                    CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                        StringTable.GetString(-351863382), CallType.Method, StringTable.GetString(-351905783), False)
                End If

                total = subtotal + impuesto1 - descuento + cargos

                'TOTALES EN LA CABECERA
                CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351871187), CallType.Method, StringTable.GetString(-351905770), System.Math.Round(subtotal, 5).ToString)
                CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351871187), CallType.Method, StringTable.GetString(-351905686), System.Math.Round(descuento, 5).ToString)
                CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351871187), CallType.Method, StringTable.GetString(-351905783), System.Math.Round(impuesto1, 5).ToString)
                CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351871187), CallType.Method, StringTable.GetString(-351905728), System.Math.Round(total, 5).ToString)
                CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351871187), CallType.Method, StringTable.GetString(-351864015), System.Math.Round(cargos, 5).ToString)

                'SALDO
                Dim totalDocumento As Double = CDbl(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905728)))

                Dim deduccion1 As Double = CDbl(IIf(String.IsNullOrEmpty(CStr(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905707)))), 0, _
                    CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905707))))

                Dim deduccion2 As Double = CDbl(IIf(String.IsNullOrEmpty(CStr(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905632)))), 0, _
                    CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905632))))

                Dim deduccion3 As Double = CDbl(IIf(String.IsNullOrEmpty(CStr(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905617)))), 0, _
                    CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905617))))

                Dim deduccion4 As Double = CDbl(IIf(String.IsNullOrEmpty(CStr(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905604)))), 0, _
                    CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905604))))

                Dim deduccion5 As Double = CDbl(IIf(String.IsNullOrEmpty(CStr(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905647)))), 0, _
                    CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905647))))

                Dim saldo As Double = totalDocumento - deduccion1 - deduccion2 - deduccion3 - deduccion4 - deduccion5

                CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                    StringTable.GetString(-351871187), CallType.Method, StringTable.GetString(-351905566), saldo.ToString)

            End If

            Return True

        Catch ex As Exception
            MsgBox(String.Format(StringTable.GetString(-351905550), ex.Message))
        End Try

    End Function

#End Region

#Region "VALIDATE"
    Private Shared Function IsValidTableCode(ByVal formDetail As Object, ByVal gr As Object) As Boolean

        Try
            If String.IsNullOrEmpty(CStr(CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905570)))) Then
                Return True
            End If

            Dim strCODE As String = CallByName(CallByName(formDetail, StringTable.GetString(-351866351), CallType.Get), _
                StringTable.GetString(-351863007), CallType.Get, StringTable.GetString(-351905570)).ToString.Trim
            Dim strUSER As String = gUsuario.Login
            Dim strTABLA As String = (New CLS_MAESTRA() With {.ConnectionString = CONFIG.CONN_STRING_BOOK}).GetHeaderTableName(StringTable.GetString(-351910095))

            If Not String.IsNullOrEmpty(strTABLA) Then

                Dim strSQL As String = String.Format(StringTable.GetString(-351910136), strTABLA)
                Dim dtTabla As New DataTable

                dtTabla = SqlHelper.ExecuteDatatable(strSQL, CONFIG.CONN_STRING_BOOK)

                If dtTabla IsNot Nothing AndAlso dtTabla.Rows.Count > 0 Then

                    'CODIGOS PERMITIDOS PARA EL USUARIO
                    dtTabla = SqlHelper.ExecuteDatatable(String.Format(StringTable.GetString(-351910029), strTABLA, strUSER), CONFIG.CONN_STRING_BOOK)

                    Dim existe As Boolean = False

                    For Each row As DataRow In dtTabla.Rows
                        If row(StringTable.GetString(-351909964)).ToString = strCODE Then
                            existe = True
                        End If
                    Next

                    If existe Then
                        Return True
                    End If

                    MessageBox.Show(StringTable.GetString(-351910011) & strUSER & StringTable.GetString(-351909992), StringTable.GetString(-351909949), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return False

                End If

                Return True

            End If

            Return True

        Catch ex As Exception
            MsgBox(String.Format(StringTable.GetString(-351909934), ex.Message))
        End Try

    End Function

#End Region

#End Region

End Class
