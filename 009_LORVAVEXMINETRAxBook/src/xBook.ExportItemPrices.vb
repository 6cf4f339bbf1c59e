' Validates the product or invoice code typed into the current row of a DataGridView. It then
' fills that row's price cells from the FB_CUSTOMER table, in a database whose name comes from the
' SYSPARAMETER entry 'E-COMMERCE DB'. Each of the three checker functions takes the grid as its
' second argument and returns True when that argument is not a grid. Each returns False to reject
' the row, usually after showing a message. All three reject a code that already appears in
' another row, and all three set the price to PRECIONAL divided by PRECIO, rounded to five places,
' when PRECIO is positive. PromptPrice is called by ValidateItemCode to force a positive price,
' and ProcessDocumentRow also checks a header value read late-bound from the sender before handing
' off to ProcessOutflowRow.
#Region " Imports "

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

#End Region

Partial Public Class xBook

#Region " Delegados "

#Region " DTG Libros Documentos "

#Region " ValidateItemCode "

    ''' <summary>
    ''' Returns True when the row is acceptable: when e is not a grid, when the code cell is blank,
    ''' or when no e-commerce database is configured. It returns False for a duplicate code, a code
    ''' with no FB_CUSTOMER row, or any exception.
    ''' </summary>
    Private Shared Function ValidateItemCode(ByVal sender As Object, ByVal e As Object) As Boolean

        Dim dtg As System.Windows.Forms.DataGridView

        Try

            ' A failed cast means the call did not come from a grid, so the row is passed rather
            ' than blocked.
            dtg = CType(e, System.Windows.Forms.DataGridView)

        Catch

            Return True

        End Try

        Try

            ' IsDBNull is tested first with AndAlso, because converting DBNull to String for
            ' IsNullOrEmpty would throw.
            If Not IsDBNull(dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value) AndAlso Not String.IsNullOrEmpty(dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value) Then

                If dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value.ToString.Trim <> String.Empty Then

                    Dim StrReferenceDoctoProveedor As String = CType(dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value, String)

                    Try

                        Dim dbFamily As Double = CDbl(dtg.CurrentRow.Cells("EXPORTREFFAMILY").Value)

                    Catch EX As Exception

                    End Try

                    Dim DrCUSTOMER As DataRow
                    Dim dtsDETAIL As DataTable
                    Dim dtsCUSTOMER As DataTable

                    Try

                        For Each rEnum As DataGridViewRow In dtg.Rows

                            ' The current row is skipped by index, so a code only counts as a
                            ' duplicate when it appears in a different row.
                            If rEnum.Index <> dtg.CurrentRow.Index AndAlso Not IsDBNull(rEnum.Cells("EXPORTREFDOCTO").Value) Then

                                If rEnum.Cells("EXPORTREFDOCTO").Value = StrReferenceDoctoProveedor Then

                                    MsgBox(String.Format("El Número de Factura {0} ya fue ingresado en una linea previa, verifique", StrReferenceDoctoProveedor), MsgBoxStyle.OkOnly)
                                    ' The code cell is cleared before rejecting, so the duplicate
                                    ' value does not remain in the row.
                                    dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value = String.Empty

                                    Return False

                                End If

                            End If

                        Next

                    Catch EX As Exception

                        MsgBox(String.Format("Error buscando número de factura en la grilla {0}", EX.Message), MsgBoxStyle.OkOnly)
                        Return False

                    End Try


                    ' The e-commerce database name is stored as a system parameter rather than in
                    ' the connection string. When the parameter is missing or blank, the lookup
                    ' below is skipped and the row is accepted unpriced.
                    dtsDETAIL = SqlHelper.ExecuteDatatable("SELECT TOP 1 PARAMETER_VALUE FROM SYSPARAMETER WHERE PARAMETER_NAME='E-COMMERCE DB'", Config.SystemConnectionString)

                    If dtsDETAIL IsNot Nothing AndAlso dtsDETAIL.Rows.Count > 0 AndAlso dtsDETAIL.Rows(0)("PARAMETER_VALUE").ToString.Trim <> String.Empty Then

                        ' The database name is concatenated into the SQL text. Only the product
                        ' code is quoted, with apostrophes doubled, so a code such as O'NEIL is
                        ' sent as 'O''NEIL'.
                        dtsCUSTOMER = SqlHelper.ExecuteDatatable(String.Format(StringTable.a(-351912605) & dtsDETAIL.Rows(0)("PARAMETER_VALUE").ToString.Trim & " FB_CUSTOMER WHERE CODIGO_PRODUCTO = '{0}'", StrReferenceDoctoProveedor.Replace("'", "''")), Config.SystemConnectionString)

                        If dtsCUSTOMER IsNot Nothing AndAlso dtsCUSTOMER.Rows.Count > 0 Then

                            DrCUSTOMER = dtsCUSTOMER.Rows(0)

                            ' A fallback price is written first from another column of the
                            ' customer row. It is overwritten below when PRECIO is positive, which
                            ' also keeps a zero PRECIO out of the division.
                            dtg.CurrentRow.Cells("EXPORTPRECIO").Value = CDbl(DrCUSTOMER(StringTable.a(-351912548)).ToString)

                            If CDbl(DrCUSTOMER("PRECIO")) > 0 Then

                                ' Example: PRECIONAL 1000 and PRECIO 3 give 333.33333.
                                dtg.CurrentRow.Cells("EXPORTPRECIO").Value = Math.Round(DrCUSTOMER("PRECIONAL") / DrCUSTOMER("PRECIO"), 5)

                            End If

                            ' A zero price after both steps, for example when PRECIONAL is 0,
                            ' sends the user to PromptPrice, which keeps asking until a positive
                            ' number is entered.
                            If dtg.CurrentRow.Cells("EXPORTPRECIO").Value = 0 Then

                                PromptPrice(dtg)

                            End If

                            ' PRECIO is written to its own cell after any prompt, independent of
                            ' the price that was finally chosen.
                            dtg.CurrentRow.Cells(StringTable.a(-351863950)).Value = DrCUSTOMER("PRECIO")

                        Else

                            ' A code with no FB_CUSTOMER row is rejected without a message, and
                            ' the cells are left as they were.
                            Return False

                        End If

                    End If

                End If

            End If

            Return True

        Catch EX As Exception
            ' This also catches failures from PromptPrice and from CDbl on non-numeric columns;
            ' execution then falls through to Return False.
            MsgBox(String.Format("{0}", EX.Message), MsgBoxStyle.OkOnly)
        End Try

        Return False

    End Function


#End Region

#Region " PromptPrice "

    ''' <summary>
    ''' Writes a user-entered price into EXPORTPRECIO of the current row. It offers the current
    ''' value as the default and retries until a positive number is given.
    ''' </summary>
    Private Shared Sub PromptPrice(ByVal dtg As System.Windows.Forms.DataGridView)

        Dim dbPrecioNal As Double

        Dim result As String = InputBox("Por favor ingrese el Precio Nacional", "Cantidad ", dtg.CurrentRow.Cells("EXPORTPRECIO").Value)

        ' InputBox returns an empty string when the user cancels, so cancelling is treated like a
        ' blank entry and prompts again.
        If result = String.Empty Then

            MsgBox("Debe ingresar el precio para el producto seleccionado")
            ' Each retry is a recursive call, so every rejected entry adds a stack frame until a
            ' valid price is entered.
            PromptPrice(dtg)
            Exit Sub

        Else

            ' Text that cannot be converted to Double throws here. The exception is not caught in
            ' this method and reaches the caller's Catch.
            dbPrecioNal = CType(result, Double)

            If dbPrecioNal <= 0 Then

                MsgBox("La cantidad ingresada debe ser mayor a Cero, verifique")
                PromptPrice(dtg)
                Exit Sub

            Else

                dtg.CurrentRow.Cells("EXPORTPRECIO").Value = dbPrecioNal

            End If

        End If

    End Sub

#End Region

#End Region

#Region " DocumentoDetalleLibros "

#Region " ValidateAndFillPrice "

    ''' <summary>
    ''' Follows the same path as ValidateItemCode but never prompts. It requires a positive PRECIO
    ''' and computes the remaining quantity by subtracting a used amount read from the database.
    ''' </summary>
    Private Shared Function ValidateAndFillPrice(ByVal sender As Object, ByVal e As Object) As Boolean

        Dim dtg As System.Windows.Forms.DataGridView

        Try

            dtg = CType(e, System.Windows.Forms.DataGridView)

        Catch

            Return True

        End Try

        Try

            ' IsDBNull guards the String conversion in IsNullOrEmpty, as in ValidateItemCode.
            If Not IsDBNull(dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value) AndAlso Not String.IsNullOrEmpty(dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value) Then

                If dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value.ToString.Trim <> String.Empty Then

                    Dim StrReferenceDoctoProveedor As String = CType(dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value, String)

                    Dim DrCUSTOMER As DataRow
                    Dim dtsDETAIL As DataTable
                    Dim dtsCUSTOMER As DataTable

                    Try

                        For Each rEnum As DataGridViewRow In dtg.Rows

                            If rEnum.Index <> dtg.CurrentRow.Index Then

                                If Not IsDBNull(rEnum.Cells("EXPORTREFDOCTO").Value) AndAlso rEnum.Cells("EXPORTREFDOCTO").Value = StrReferenceDoctoProveedor Then

                                    MsgBox(String.Format("El Número de Factura {0} ya fue ingresado en una linea previa, verifique", StrReferenceDoctoProveedor), MsgBoxStyle.OkOnly)
                                    ' Clearing the cell keeps the rejected duplicate code out of
                                    ' the row.
                                    dtg.CurrentRow.Cells("EXPORTREFDOCTO").Value = String.Empty

                                    Return False

                                End If

                            End If

                        Next

                    Catch EX As Exception

                        MsgBox(String.Format("Error buscando libro en la grilla {0}", EX.Message), MsgBoxStyle.OkOnly)
                        Return False

                    End Try


                    dtsDETAIL = SqlHelper.ExecuteDatatable("SELECT TOP 1 PARAMETER_VALUE FROM SYSPARAMETER WHERE PARAMETER_NAME='E-COMMERCE DB'", Config.SystemConnectionString)

                    ' With no configured e-commerce database the method returns True without
                    ' filling any price.
                    If dtsDETAIL IsNot Nothing AndAlso dtsDETAIL.Rows.Count > 0 AndAlso dtsDETAIL.Rows(0)("PARAMETER_VALUE").ToString.Trim <> String.Empty Then

                        dtsCUSTOMER = SqlHelper.ExecuteDatatable(String.Format(StringTable.a(-351913181) & dtsDETAIL.Rows(0)("PARAMETER_VALUE").ToString.Trim & " FB_CUSTOMER WHERE CODIGO_PRODUCTO = '{0}'", StrReferenceDoctoProveedor.Replace("'", "''")), Config.SystemConnectionString)

                        If dtsCUSTOMER IsNot Nothing AndAlso dtsCUSTOMER.Rows.Count > 0 Then

                            DrCUSTOMER = dtsCUSTOMER.Rows(0)

                            ' A non-positive PRECIO rejects the row with a message instead of
                            ' falling back to another price column.
                            If DrCUSTOMER("PRECIO") > 0 Then

                                ' Copies a column of the customer row into the grid cell of the
                                ' same name.
                                dtg.CurrentRow.Cells(StringTable.a(-351874882)).Value = DrCUSTOMER(StringTable.a(-351874882))
                                dtg.CurrentRow.Cells("EXPORTPRECIO").Value = Math.Round(DrCUSTOMER("PRECIONAL") / DrCUSTOMER("PRECIO"), 5)

                                ' The used amount is read with the product code quoted and escaped
                                ' the same way as in the customer query.
                                Dim dbUsed As Double = CDbl(SqlHelper.ExecuteScalar(String.Format(StringTable.a(-351913141), StringTable.a(-351913411), StringTable.a(-351913448), StrReferenceDoctoProveedor.Replace("'", "''")), Config.SystemConnectionString))

                                ' Example: PRECIO 10 and a used amount of 4 leave 6 in this cell.
                                dtg.CurrentRow.Cells(StringTable.a(-351863950)).Value = DrCUSTOMER("PRECIO") - dbUsed

                            Else

                                MsgBox(String.Format(StringTable.a(-351913353), StrReferenceDoctoProveedor, DrCUSTOMER("PRECIO").ToString), MsgBoxStyle.OkOnly)
                                Return False

                            End If

                        Else

                            Return False

                        End If

                    End If

                End If

            End If

            Return True

        Catch EX As Exception
            MsgBox(String.Format(StringTable.a(-351913308), EX.Message), MsgBoxStyle.OkOnly)
        End Try

        Return False

    End Function

#End Region

#Region " ProcessDocumentRow "

    ''' <summary>
    ''' Rejects the row when the header value read from the sender is blank or equals a fixed value.
    ''' Otherwise it verifies the header through CLS_BookDataset, fills a result cell and the price
    ''' from FB_CUSTOMER, and then calls ProcessOutflowRow. It returns True only after that call.
    ''' </summary>
    Private Shared Function ProcessDocumentRow(ByVal sender As Object, ByVal e As Object) As Boolean

        Dim dtg As System.Windows.Forms.DataGridView
        Dim StrReferenceDoctoProveedor As String
        Dim strSQL As String
        Dim strDataBase As String
        Dim dtsDETAIL As DataTable
        Dim DrCUSTOMER As DataRow
        Dim strOptionalValue As String
        Dim dtsCUSTOMER As DataTable
        Dim strResult As String = String.Empty
        strSQL = String.Empty
        strDataBase = String.Empty

        Try

            dtg = CType(e, System.Windows.Forms.DataGridView)

        Catch

            Return True

        End Try

        ' The document object is built and numbered 1 before any validation, including for rows
        ' that are rejected.
        Dim bookDocument As New CLS_Book_Document(New CLS_Book().GetBook(StringTable.a(-351864213)))
        bookDocument.SetNumDocto(1)

        Dim strFieldValue As String
        ' This late-bound read runs outside any Try, so a failure here propagates to the caller
        ' instead of showing a message.
        Dim strHeaderValue As String = CallByName(CallByName(sender, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351862975)).ToString.Trim

        ' With no usable header value the row is rejected without any lookup.
        If strHeaderValue = String.Empty Or strHeaderValue = StringTable.a(-351862900) Then

            MessageBox.Show(StringTable.a(-351903995), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False

        Else

            Try

                ' The checks are joined with AndAlso, so DBNull is excluded before the String
                ' conversion and the Trim.
                If Not IsDBNull(dtg.CurrentRow.Cells(StringTable.a(-351862819)).Value) AndAlso Not String.IsNullOrEmpty(dtg.CurrentRow.Cells(StringTable.a(-351862819)).Value) AndAlso dtg.CurrentRow.Cells(StringTable.a(-351862819)).Value.ToString.Trim <> String.Empty Then

                    StrReferenceDoctoProveedor = CType(dtg.CurrentRow.Cells(StringTable.a(-351862819)).Value, String)

                    Try

                        Dim dbFamily As Double = CDbl(dtg.CurrentRow.Cells(StringTable.a(-351862812)).Value)

                    Catch

                    End Try

                    ' When this sender property is Nothing, the code falls through to the
                    ' MessageBox below and returns False.
                    If CallByName(sender, StringTable.a(-351866351), CallType.Get) IsNot Nothing Then

                        strFieldValue = CallByName(CallByName(sender, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351862975)).ToString.Trim
                        strOptionalValue = CallByName(CallByName(sender, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351903885)).ToString.Trim

                        ' A blank optional value is replaced with the same value the header check
                        ' at the top treats as unusable, so the query below always receives
                        ' non-empty text.
                        If strOptionalValue = String.Empty Then

                            strOptionalValue = StringTable.a(-351862900)

                        End If

                        Dim strFilter As String = String.Format(StringTable.a(-351903933), StringTable.a(-351862975), strFieldValue)

                        Try

                            ' This step works as an existence check. If the filter matches no
                            ' header row, Rows(0) throws and the row is rejected with the filter
                            ' shown in the message.
                            Dim strHeader As String = CStr(New CLS_BookDataset(StringTable.a(-351914475), strFilter).HeaderTable.Rows(0)(StringTable.a(-351914387)))

                        Catch EX As Exception

                            MsgBox(String.Format(StringTable.a(-351913319), EX.Message, strFilter), MsgBoxStyle.OkOnly)
                            Return False

                        End Try

                        strSQL = "SELECT TOP 1 PARAMETER_VALUE FROM SYSPARAMETER WHERE PARAMETER_NAME='E-COMMERCE DB'"
                        dtsDETAIL = SqlHelper.ExecuteDatatable(strSQL, Config.SystemConnectionString)

                        If dtsDETAIL IsNot Nothing AndAlso dtsDETAIL.Rows.Count > 0 AndAlso dtsDETAIL.Rows(0)("PARAMETER_VALUE").ToString.Trim <> String.Empty Then

                            ' If the parameter is missing, strDataBase stays empty and the queries
                            ' below are built without a database name.
                            strDataBase = dtsDETAIL.Rows(0)("PARAMETER_VALUE").ToString.Trim

                        End If

                        ' All three values are escaped by doubling apostrophes before being placed
                        ' in the SQL text.
                        strSQL = String.Format(StringTable.a(-351914347), strOptionalValue.Replace("'", "''"), StrReferenceDoctoProveedor.Replace("'", "''"), strFieldValue.Replace("'", "''"))
                        Dim dbCheck As Double = CDbl(SqlHelper.ExecuteScalar(strSQL, Config.SystemConnectionString))

                        strSQL = String.Format(StringTable.a(-351914621) & strDataBase & " FB_CUSTOMER WHERE CODIGO_PRODUCTO = '{0}'", StrReferenceDoctoProveedor.Replace("'", "''"))
                        ' CDbl throws on a DBNull scalar, which sends control to the outer Catch
                        ' together with the SQL that failed.
                        dbCheck = CDbl(SqlHelper.ExecuteScalar(strSQL, Config.SystemConnectionString))

                        strSQL = String.Format(StringTable.a(-351904202) & strDataBase & " FB_CUSTOMER WHERE CODIGO_PRODUCTO = '{0}'", StrReferenceDoctoProveedor.Replace("'", "''"))
                        strResult = CStr(SqlHelper.ExecuteScalar(strSQL, Config.SystemConnectionString))

                        ' This cell is written before the duplicate check, so it keeps the
                        ' looked-up value even when the row is then rejected.
                        dtg.CurrentRow.Cells(StringTable.a(-351904233)).Value = strResult

                        Try

                            For Each rEnum As DataGridViewRow In dtg.Rows

                                If rEnum.Index <> dtg.CurrentRow.Index AndAlso Not IsDBNull(rEnum.Cells(StringTable.a(-351862819)).Value) AndAlso rEnum.Cells(StringTable.a(-351862819)).Value = StrReferenceDoctoProveedor Then

                                    MsgBox(String.Format("El Número de Factura {0} ya fue ingresado en una linea previa, verifique", StrReferenceDoctoProveedor), MsgBoxStyle.OkOnly)
                                    ' Unlike the other two checks, this one leaves the duplicate
                                    ' code in the cell.
                                    Return False

                                End If

                            Next

                        Catch EX As Exception

                            MsgBox(String.Format(StringTable.a(-351913674), EX.Message, strSQL), MsgBoxStyle.OkOnly)
                            Return False

                        End Try

                        ' Both branches below round to five places and call ProcessOutflowRow.
                        ' Only the source of the price differs: the PRECIONAL/PRECIO ratio when
                        ' PRECIO is positive, and a single column otherwise.
                        strSQL = String.Format(StringTable.a(-351863628) & strDataBase & " FB_CUSTOMER WHERE CODIGO_PRODUCTO = '{0}'", StrReferenceDoctoProveedor.Replace("'", "''"))
                        dtsCUSTOMER = SqlHelper.ExecuteDatatable(strSQL, Config.SystemConnectionString)

                        If dtsCUSTOMER IsNot Nothing AndAlso dtsCUSTOMER.Rows.Count > 0 Then

                            DrCUSTOMER = dtsCUSTOMER.Rows(0)

                            If CDbl(DrCUSTOMER("PRECIO")) > 0 Then

                                dtg.CurrentRow.Cells(StringTable.a(-351863465)).Value = Math.Round(CDbl(DrCUSTOMER("PRECIONAL")) / CDbl(DrCUSTOMER("PRECIO")), 5)
                                ProcessOutflowRow(sender, e)

                            Else

                                dtg.CurrentRow.Cells(StringTable.a(-351863465)).Value = Math.Round(CDbl(DrCUSTOMER(StringTable.a(-351912548))), 5)
                                ProcessOutflowRow(sender, e)

                            End If

                        Else

                            ' A code with no FB_CUSTOMER row is rejected after the result cell has
                            ' already been filled.
                            Return False

                        End If

                        Return True

                    End If

                    MessageBox.Show(String.Format(StringTable.a(-351913650), StringTable.a(-351904986)))

                End If

            Catch EX As Exception
                ' The message includes the last SQL text that was built, which helps locate which
                ' query step failed.
                MsgBox(String.Format(StringTable.a(-351913540), EX.Message, strSQL), MsgBoxStyle.OkOnly)
            End Try

        End If

        Return False

    End Function

#End Region

#End Region

#End Region

End Class
