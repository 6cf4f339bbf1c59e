' Validation routines for accounting book grids: each reads the current account (cuenta),
' subaccount (subcuenta) and related values from the book's grid or record, queries the system
' database through SqlHelper.ExecuteDatatable, and returns True to accept the entry or False after
' showing a message. With Option Strict Off, the Object parameters objBook and objGrid are
' late-bound, so their members are resolved only at run time. All four functions catch exceptions
' and show the error text. The value returned after an error differs between them, as noted at
' each return.
Option Strict Off
Option Explicit On


Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Partial Public Class xBook
    ''' <summary>
    ''' Returns False when the table named in the current grid cell already holds at least one row,
    ''' meaning that catalog code already has movements. Returns True when the cell is blank, when
    ''' editing is allowed, or when the lookup raises an error, because bSuccess is still True in
    ''' each of those cases.
    ''' </summary>
    Private Shared Function CheckDuplicateCode(objBook As Object, objGrid As Object) As Boolean
        Dim xtable As String
        Dim tableDatasource As DataTable
        Dim bSuccess As Boolean = True
        Try
            If Not String.IsNullOrEmpty(objGrid.CurrentCell.Value.Trim) Then
                ' The check only runs when AllowEditing is blank or the text "FALSE" in any letter
                ' case. Any other value skips the query and accepts the entry.
                If objBook.AllowEditing.Value.Trim = String.Empty Or objBook.AllowEditing.Value.ToUpper = "FALSE" Then
                    xtable = objGrid.CurrentCell.Value
                    ' The cell text is used as a table name inside square brackets. Each "]" is
                    ' doubled so the name stays one bracketed identifier. TOP 1 is enough because
                    ' only the presence of a row matters.
                    tableDatasource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT TOP 1 * FROM [{0}] (NOLOCK)", xtable.Replace("]", "]]")), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                    If tableDatasource IsNot Nothing Then
                        If tableDatasource.Rows.Count > 0 Then
                            MessageBox.Show("Este tipo de códigos cuenta con movimientos asociados este Catálogo", "SNIS - Eventos", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            bSuccess = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error In MinetraLogic.fnSetDatasource ({0})", ex.Message))
        End Try
        Return bSuccess
    End Function


    ''' <summary>
    ''' Checks the current row's account and subaccount pair in two stages. First, the account's
    ''' tipo from tbCuentas decides whether a subaccount is allowed. Second, if the account is
    ''' linked to a department, the subaccount must appear among that department's detail codes.
    ''' </summary>
    Private Shared Function ValidateAccountEntry(objBook As Object, objGrid As Object) As Boolean
        Dim tipoCuenta As String
        Dim result As Boolean
        Dim fldValue, fldName As String
        Dim tableDatasource As DataTable
        Try
            fldName = String.Empty
            If objBook.Grid.CurrentRow IsNot Nothing Then fldName = objBook.Grid.CurrentRow.Item("cuenta").ToString.Trim

            fldValue = String.Empty
            If objBook.Grid.CurrentRow IsNot Nothing Then fldValue = objBook.Grid.CurrentRow.Item("subcuenta").ToString.Trim

            ' Both fields must be non-empty before any query runs. A missing current row leaves
            ' them empty, so the entry is accepted without checks.
            If Not String.IsNullOrEmpty(fldName) And Not String.IsNullOrEmpty(fldValue) Then
                tableDatasource = Nothing
                ' Quotes inside the account are doubled so the value stays a single SQL string
                ' literal. The same escaping is used in every query below.
                tableDatasource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM tbCuentas" & " (NOLOCK) WHERE cuenta = '" & fldName.Replace("'", "''") & "'" & " ", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                If tableDatasource IsNot Nothing Then
                    If tableDatasource.Rows.Count > 0 Then
                        tipoCuenta = String.Empty
                        tipoCuenta = tableDatasource.Rows(0)("tipo").ToString.Trim

                        ' These are plain string comparisons, not numeric ones. For example, tipo
                        ' "2" with subaccount "15" is rejected, but so is subaccount "00", because
                        ' only the exact text "0" counts as no subaccount.
                        If (tipoCuenta = "1" Or tipoCuenta = "2" Or tipoCuenta = "3") And fldValue <> "0" Then
                            MessageBox.Show("Este tipo de cuenta no admite subcuentas.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        ElseIf (tipoCuenta = "4" Or tipoCuenta = "5" Or tipoCuenta = "6") And fldValue = "0" Then
                            ' For tipos 4 to 6, a subaccount of "0" is rejected, and the row's
                            ' descripcion is cleared before the message is shown.
                            objBook.Grid.CurrentRow.SetValue("descripcion", String.Empty)
                            MessageBox.Show("Este tipo de cuenta requiere una subcuenta.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    End If
                End If

                Dim tableDepto As DataTable = Nothing
                tableDepto = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM tbDepartamentos" & " (NOLOCK) WHERE cuenta = '" & fldName.Replace("'", "''") & "'" & " ", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                If tableDepto IsNot Nothing AndAlso tableDepto.Rows.Count > 0 Then
                    Dim tableDatasource2 As DataTable
                    Dim codigo As Integer = 0
                    ' The codigo text is converted implicitly to Integer. A non-numeric value
                    ' raises an exception that the Catch block handles.
                    codigo = tableDepto.Rows(0)("codigo").ToString.Trim

                    tableDatasource2 = Nothing
                    tableDatasource2 = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM tbDepartamentosDetalle" & " (NOLOCK) WHERE codigo2 = '" & codigo & "'" & " ", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If tableDatasource2 IsNot Nothing Then
                        ' A department with no detail rows places no limit on subaccounts, so the
                        ' entry is accepted.
                        If tableDatasource2.Rows.Count = 0 Then Return True

                        ' fldValue goes into the filter quoted, so it is compared as text rather
                        ' than parsed as part of the expression.
                        Dim existe As DataRow() = tableDatasource2.Select("codigo = '" & fldValue.Replace("'", "''") & "'")
                        If existe IsNot Nothing AndAlso existe.Length <= 0 Then
                            MessageBox.Show("El codigo que intenta dar de alta no ha sido asociado a un departamento.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' On rejection, the cell being edited is cleared so the unassociated
                            ' code is not kept.
                            objGrid.CurrentCell.Value = String.Empty
                            Return False
                        End If
                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format("Error In MinetraLogic.fnDatasourceUniqueText ({0})", ex.Message))
        End Try

        ' This line is reached only after an exception. result is never assigned, so the function
        ' returns False.
        Return result
    End Function

    ''' <summary>
    ''' Repeats the department check from ValidateAccountEntry, but takes the header and detail
    ''' table names from the book linked through the accounting-system entry that matches
    ''' objBook.UniqueValue.
    ''' </summary>
    Private Shared Function ValidateDepartmentBook(objBook As Object, objGrid As Object) As Boolean
        Dim result As Boolean
        Dim fldName As String
        Dim fldValue As String
        Dim tableDatasource As DataTable
        Dim uniqueINT As Integer

        Dim objCuenta As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo

        Try
            uniqueINT = CInt(objBook.UniqueValue)

            ' A UniqueValue of 0 skips every check and returns True. A non-numeric UniqueValue
            ' makes CInt throw, which leads to False through the Catch block.
            If uniqueINT <> 0 Then
                objCuenta = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AccountingSystemBAL().GetEntityObjects(uniqueINT)

                If objCuenta Is Nothing OrElse objCuenta.Id = 0 Then
                    Return True
                Else
                    ' Only a positive BookRelacionCuentaDepto links this accounting entry to a
                    ' department book. Otherwise nothing is checked.
                    If objCuenta.BookRelacionCuentaDepto > 0 Then
                        fldName = String.Empty

                        If objBook.Grid.CurrentRow IsNot Nothing Then fldName = objBook.Grid.CurrentRow.Item("cuenta").ToString.Trim()

                        fldValue = String.Empty

                        If objBook.Grid.CurrentRow IsNot Nothing Then fldValue = objBook.Grid.CurrentRow.Item("subcuenta").ToString.Trim()

                        If (Not String.IsNullOrEmpty(fldName) And Not String.IsNullOrEmpty(fldValue)) Then
                            Dim objBookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                            objBookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(objCuenta.BookRelacionCuentaDepto)
                            ' If the linked book or its header table name is missing, the thrown
                            ' exception is shown by the Catch block and the function returns
                            ' False.
                            If objBookInfo Is Nothing OrElse String.IsNullOrEmpty(objBookInfo.HeaderTableName) Then Throw (New Exception("No se encontro el libro que tiene una relacion con esta cuenta."))
                            tableDatasource = Nothing
                            ' The physical table name is "tb" followed by the book's
                            ' HeaderTableName. The detail query below uses "tb" followed by
                            ' DetailTableName in the same way.
                            tableDatasource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM tb" & objBookInfo.HeaderTableName & " (NOLOCK) WHERE cuenta = '" & fldName.Replace("'", "''") & "'" & " ", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                            If tableDatasource IsNot Nothing Then
                                If tableDatasource.Rows.Count > 0 Then
                                    Dim tableDatasource2 As DataTable
                                    Dim codigo As Integer = 0
                                    codigo = tableDatasource.Rows(0)("codigo").ToString.Trim

                                    tableDatasource2 = Nothing

                                    tableDatasource2 = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM tb" & objBookInfo.DetailTableName & " (NOLOCK) WHERE codigo2 = '" & codigo & "'" & " ", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                                    If tableDatasource2 IsNot Nothing Then
                                        ' As in ValidateAccountEntry, a department code with no
                                        ' detail rows accepts any subaccount.
                                        If tableDatasource2.Rows.Count = 0 Then Return True

                                        Dim existe As DataRow()
                                        existe = tableDatasource2.Select("codigo = '" & fldValue.Replace("'", "''") & "'")
                                        If existe IsNot Nothing Then
                                            If existe.Length <= 0 Then
                                                MessageBox.Show("El codigo que intenta dar de alta no ha sido asociado a un departamento.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                objGrid.CurrentCell.Value = String.Empty
                                                Return False
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("Error In MinetraLogic.fnDatasourceUnique ({0})", ex.Message))
        End Try

        ' Reached only after an exception, so the unassigned result gives False.
        Return result
    End Function

    ''' <summary>
    ''' Prevents the same account, subaccount and tercero combination from being registered in a
    ''' book other than the current one. Unlike the grid-based checks, the values are read from
    ''' objBook.Record.
    ''' </summary>
    Private Shared Function ValidateUniqueRecord(objBook As Object, objGrid As Object) As Boolean
        Dim result As Boolean
        Dim fldCuenta As String
        Dim fldSubcuenta As String
        Dim fldTercero As String
        Dim fldLibro As String
        Try
            fldCuenta = String.Empty
            If objBook.Record IsNot Nothing Then fldCuenta = objBook.Record.Item("cuenta").ToString.Trim

            fldSubcuenta = String.Empty
            If objBook.Record IsNot Nothing Then fldSubcuenta = objBook.Record.Item("subcuenta").ToString.Trim

            fldTercero = String.Empty
            If objBook.Record IsNot Nothing Then fldTercero = objBook.Record.Item("tercero").ToString.Trim

            fldLibro = String.Empty
            ' The current book is identified by its upper-cased header table name. That name is
            ' compared below against the libro value exactly as the view stores it.
            If objBook.Book.HeaderTableName.ToUpper <> String.Empty Then fldLibro = CStr(objBook.Book.HeaderTableName.ToUpper)

            ' All three key fields must be non-empty for the lookup to run. Otherwise the record
            ' is accepted.
            If Not String.IsNullOrEmpty(fldCuenta) And Not String.IsNullOrEmpty(fldSubcuenta) And Not String.IsNullOrEmpty(fldTercero) Then
                Dim strSQL As String = String.Empty
                Dim tableDatasource As DataTable = Nothing
                strSQL = "SELECT libro FROM vwMovimientosLibros"
                strSQL = strSQL & " (NOLOCK) WHERE cuenta = '" & fldCuenta.Replace("'", "''") & "' AND subcuenta = '" & fldSubcuenta.Replace("'", "''") & "' AND tercero = '" & fldTercero.Replace("'", "''") & "'"
                ' Ordering by libro makes the first row the lowest book name, so the result is the
                ' same on every call when several books hold the combination.
                strSQL &= " ORDER BY libro"
                tableDatasource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                If tableDatasource IsNot Nothing Then
                    If tableDatasource.Rows.Count = 0 Then Return True

                    Dim libro As String = tableDatasource.Rows(0)("libro").ToString.Trim
                    ' For example, if cuenta 1101, subcuenta 5 and tercero 12 already appear under
                    ' libro "CLIENTES" while the current book is "PROVEEDORES", the record is
                    ' rejected and the message names CLIENTES.
                    If fldLibro <> libro Then
                        MessageBox.Show("El registro ya fue dado de alta en el libro '" & libro & "'", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("Error In MinetraLogic.ValidateUniqueRecord ({0})", ex.Message))
        End Try

        ' Reached only after an exception, so the function returns False.
        Return result
    End Function

End Class
