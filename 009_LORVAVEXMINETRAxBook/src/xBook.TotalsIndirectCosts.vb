' Works out the money amounts for one record and loads header values for a code from a book
' dataset. Both methods reach that record late-bound through CallByName: they get a property of a,
' then call a getter on it with a field key to read a value, or a method with a key and a value to
' write one. CalculateLineTotals reads the price, discount, tax and surcharge fields, writes back
' the rounded results, then re-reads the total to work out and write a net figure.
' SaveDocumentHeader looks up a dataset by the record's code and copies five columns of its first
' row into the record. Both catch any exception and report it through MsgBox.
Partial Public Class xBook

    ''' <summary>
    ''' Returns True only when every read and write below completes. On failure the writes already
    ''' made stay in the record.
    ''' </summary>
    Private Shared Function CalculateLineTotals(ByVal a As Object, ByVal b As Object) As Boolean
        Dim bResultado As Boolean
        Try
            Dim nPrecio As Double = 0
            Dim nIva As Double = 0
            Dim nTotal As Double = 0
            Dim nDto As Double = 0
            Dim nIvaPorc As Double = 0
            Dim nRecargo As Double = 0
            Dim sTipoDto As String = CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905381)).ToString.Trim
            Dim nDtoValor As Double = 0
            ' Unlike the four reads that follow, this conversion has no fallback of its own. A
            ' non-numeric value ends the method in the outer Catch.
            nDtoValor = CDbl(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905297)).ToString.Trim)
            Dim sTipoIva As String = CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905756)).ToString.Trim

            ' Each of these four reads falls back to 0 when the value is missing or can't be
            ' converted, so the sums below always run.
            Try
                nPrecio = CDbl(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905770)).ToString.Trim)
            Catch ex As Exception
                nPrecio = 0
            End Try
            Try
                nRecargo = CDbl(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351864015)).ToString.Trim)
            Catch ex As Exception
                nRecargo = 0
            End Try
            Try
                nIvaPorc = CDbl(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351911805)).ToString.Trim)
            Catch ex As Exception
                nIvaPorc = 0
            End Try
            Try
                nIva = CDbl(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351911764)).ToString.Trim)
            Catch ex As Exception
                nIva = 0
            End Try

            '   Descuento
            Select Case sTipoDto
                ' With nPrecio 200 and nDtoValor 10, the second case gives 200 * 0.10 = 20 and the
                ' third gives a flat 10. A type matching none of the cases leaves nDto at 0.
                Case StringTable.a(-351862900)
                    nDto = 0
                Case StringTable.a(-351906982)
                    nDto = nPrecio * (nDtoValor / 100)
                Case StringTable.a(-351906910)
                    nDto = nDtoValor
            End Select

            '   IVA
            If sTipoIva = StringTable.a(-351906982) Then
                ' Tax is taken on the discounted price: (200 - 20) * (21 / 100) = 37.8. It
                ' replaces the nIva value read above. For any other type, the stored nIva is kept.
                nIva = (nPrecio - nDto) * (nIvaPorc / 100)
                ' The same method is called with the nIva key and True here, and with False in the
                ' branch below. When the type matches neither branch, it isn't called at all.
                CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863382), CallType.Method, StringTable.a(-351911764), True)
            ElseIf sTipoIva = StringTable.a(-351906902) Then
                CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863382), CallType.Method, StringTable.a(-351911764), False)
            End If

            '   Total
            nTotal = nPrecio + nIva - nDto + nRecargo
            ' Price is written back too, so a price that failed to read is stored as "0". All four
            ' values are rounded to five decimals before being turned into strings.
            CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351905770), System.Math.Round(nPrecio, 5).ToString)
            CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351905686), System.Math.Round(nDto, 5).ToString)
            CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351911764), System.Math.Round(nIva, 5).ToString)
            CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351905728), System.Math.Round(nTotal, 5).ToString)

            '   Neto
            Dim nTotalFinal As Double
            Dim nDeduc1 As Double
            Dim nDeduc2 As Double
            Dim nDeduc3 As Double
            Dim nDeduc4 As Double
            Dim nDeduc5 As Double
            ' The total is read back from the record under the key just written, so the net starts
            ' from the rounded stored text. The conversion has no fallback.
            nTotalFinal = CDbl(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905728)))
            ' Each of the five deduction fields is read twice. When the value is empty it counts
            ' as 0. Otherwise it is converted with CDbl, and a non-numeric value goes to the outer
            ' Catch.
            nDeduc1 = CDbl(IIf(String.IsNullOrEmpty(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905707))), 0, CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905707))))
            nDeduc2 = CDbl(IIf(String.IsNullOrEmpty(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905632))), 0, CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905632))))
            nDeduc3 = CDbl(IIf(String.IsNullOrEmpty(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905617))), 0, CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905617))))
            nDeduc4 = CDbl(IIf(String.IsNullOrEmpty(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905604))), 0, CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905604))))
            nDeduc5 = CDbl(IIf(String.IsNullOrEmpty(CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905647))), 0, CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351905647))))
            ' For example, 222.8 - 2 - 0 - 0 - 0 - 0 = 220.8. Unlike the totals above, the net is
            ' written without rounding.
            Dim nNeto As Double = nTotalFinal - nDeduc1 - nDeduc2 - nDeduc3 - nDeduc4 - nDeduc5
            CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351905566), nNeto.ToString)
            bResultado = True

        Catch ex As Exception
            ' bResultado is still False here, so the caller sees the failure after the message.
            MsgBox(String.Format(StringTable.a(-351918411), ex.Message))
        End Try
        Return bResultado
    End Function

    ''' <summary>
    ''' Returns False only when a nonempty code finds no dataset rows or an exception occurs. An
    ''' empty code skips the lookup and returns True.
    ''' </summary>
    Private Shared Function SaveDocumentHeader(ByVal a As Object, ByVal b As Object) As Boolean
        Dim sCod As String
        Dim nNumDoc As Integer
        Dim dsCarga As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset

        Try
            sCod = CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351914812)).ToString.Trim
            If Not sCod = String.Empty Then
                Dim oBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                ' A document is built from a book fetched by a fixed key and given number 1. The
                ' first row of its dtEnc table then supplies nNumDoc, and an empty dtEnc throws
                ' into the Catch.
                Dim odoc As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(oBook.GetBook(StringTable.a(-351864213)))
                odoc.SetNumDocto(1)

                nNumDoc = CInt(odoc.dtEnc.Rows(0).Item(StringTable.a(-351864239)))
                'Buscamos Costos Indirectos
                dsCarga = New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(StringTable.a(-351918363),
                    String.Format(StringTable.a(-351918338), sCod, nNumDoc.ToString))
                ' The copy needs a non-Nothing HeaderTable with at least one row. Only the first
                ' row is used.
                If Not dsCarga.HeaderTable Is Nothing Then
                    If dsCarga.HeaderTable.Rows.Count > 0 Then
                        ' Each record field is written from the column of the same key.
                        CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351904079), dsCarga.HeaderTable.Rows(0)(StringTable.a(-351904079)))
                        CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351911869), dsCarga.HeaderTable.Rows(0)(StringTable.a(-351911869)))
                        CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351918802), dsCarga.HeaderTable.Rows(0)(StringTable.a(-351918802)))
                        CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351864297), dsCarga.HeaderTable.Rows(0)(StringTable.a(-351864297)))
                        CallByName(CallByName(a, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351911805), dsCarga.HeaderTable.Rows(0)(StringTable.a(-351911805)))

                        Return True
                    End If
                End If
                ' This is reached when HeaderTable is Nothing or has no rows.
                MsgBox("No hay Costos Indirectos para esta Carta, seleccione otra.")
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' Any failure, including a missing column or row, shows the message and returns False.
            MsgBox(String.Format(StringTable.a(-351918740), ex.Message))
            Return False
        End Try
    End Function

End Class
