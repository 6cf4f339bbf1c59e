' Shared event handlers of the partial xBook class, each taking the form as a late-bound sender
' and a second argument it never reads. BuildBookTable asks for confirmation and looks up the bono
' linked to a coordination id. It then empties the DataTable behind the detail grid and refills it
' with one row per bono detail line, adding a sub-detail count and a per-day value.
' SyncDocumentStatus uses the header's trip code to fetch a login state and switches header
' fields' visibility, enabled state and one value to match. ReadSelectedValue writes a detail
' value back in trimmed form. All three show exceptions in a message box instead of rethrowing
' them.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Partial Public Class xBook
    'Registro de nuevo bono
    Private Shared Function BuildBookTable(ByVal sender As Object, ByVal e As Object) As Boolean
        ' The function returns True once the flow finishes, even when the user answers No. An
        ' empty id or any exception leaves it at the default False.
        Dim drNew As DataRow
        Dim drBonoDet As DataRow
        Dim blBonoNuevo As CLS_BookDataset

        ' Late binding means sender must expose dgvBonoDetail and txtIdBonoCoord, and the grid's
        ' DataSource must be a DataTable. Otherwise the exception is caught below.
        Dim dgvBonoDet As DataGridView = sender.dgvBonoDetail
        Try
            ' This base document, set to document 1, only supplies id_process from its first
            ' header row for the bono query below.
            Dim bleBookBaseDoc As New CLS_Book_Document(New CLS_Book().GetBook("tbl_expense_bono_coord"))
            bleBookBaseDoc.SetNumDocto(1)

            Dim sID_BONO_COORD As String = sender.txtIdBonoCoord.Text.Trim()
            If sID_BONO_COORD.Trim() = String.Empty Then
                Exit Function
            End If
            ' Nothing is loaded or changed unless the user confirms.
            If MsgBox(String.Format("¿Generar Nuevo Bono de Viaticos para Coordinar?", sID_BONO_COORD.Trim()), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                'Registrar la encabezado
                Dim bleBookDoc As New CLS_BookDataset("tbl_expense_bono", _
                        String.Format("Select * From tbl_expense_bono Where {0}='{1}' and {2}='{3}'", _
                                      "id_bono_coord", sID_BONO_COORD.Replace("'", "''"), _
                                      "id_process", bleBookBaseDoc.dtEnc.Rows(0)("id_process")))

                Dim bleBookDocBono As New CLS_Book_Document(New CLS_Book().GetBook("tbl_expense_bono"))
                ' The bono number comes from the first header row that matches both the
                ' coordination id and the process. With no such row, Rows(0) throws and the
                ' handler ends with False.
                bleBookDocBono.SetNumDocto(CInt(bleBookDoc.HeaderTable.Rows(0)("num_bono")))
                'Registrar el detalle
                Dim dtBono As DataTable = dgvBonoDet.DataSource
                'Elimino los registros para evitar duplicar.
                Dim drBono() As DataRow = dtBono.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                If drBono Is Nothing = False Then
                    If drBono.Length > 0 Then
                        With drBono
                            Dim Indice As Integer = 0
                            Do While Indice < .Length
                                drBono(Indice).Delete()
                                Indice = Indice + 1
                            Loop
                        End With
                    End If
                End If

                ' Each detail row of the opened bono gives one new grid row, with its concept,
                ' connection way and WBS copied over.
                For Each drBonoDet In bleBookDocBono.dtDet.Rows
                    drNew = dtBono.NewRow()
                    drNew("id_budget_concept") = drBonoDet("id_budget_concept")
                    drNew("id_connectionway") = drBonoDet("id_connectionway")
                    drNew("wbs_eps") = drBonoDet("wbs_eps")

                    ' A count query runs for each detail row against its id_document. Isnull turns
                    ' a null count into 0.
                    blBonoNuevo = New CLS_BookDataset("tbl_expense_bono_det", _
                                                    String.Format("SELECT Isnull(Count(Id_document_det),0) as 'Number_Subdet'      " & _
                                                                  "FROM tbl_expense_bono_det                                 " & _
                                                                  "WHERE  (id_document={0})", _
                                                                  drBonoDet("id_document")))

                    ' wbs_number receives the number of sub-detail rows of that document.
                    drNew("wbs_number") = blBonoNuevo.HeaderTable.Rows(0)("Number_Subdet")

                    ' When the count is zero, valor_dia stays 0 and no division happens. Otherwise
                    ' the quotient is rounded to five decimals.
                    Dim VALOR_DAY As Double = 0
                    If blBonoNuevo.HeaderTable.Rows(0)("Number_Subdet") > 0 Then
                        VALOR_DAY = Math.Round(blBonoNuevo.HeaderTable.Rows(0)("TOTAL_VALUE") / blBonoNuevo.HeaderTable.Rows(0)("Number_Subdet"), 5)
                    End If
                    drNew("valor_dia") = VALOR_DAY
                    dtBono.Rows.Add(drNew)
                Next
            End If
            BuildBookTable = True
        Catch ex As Exception
            ' The error is shown, not rethrown, so the caller only sees False.
            MsgBox(String.Format("Error consultando .{0}", ex.Message))
        End Try
    End Function

    Private Shared Function SyncDocumentStatus(ByVal sender As Object, ByVal e As Object) As Boolean
        Dim drSql As DataTable
        Dim drState As DataTable
        Dim strStateTC As String
        Dim strState As String
        Try
            Dim cTRIP_CODE As String = String.Empty
            ' When the header is missing, the trip code stays empty and every lookup below is
            ' skipped.
            If sender.Book.Header Is Nothing = False Then
                cTRIP_CODE = sender.Book.Header.GetValue("").ToString().Trim()
            End If
            ' The trip code goes into the SQL text with its single quotes doubled. The query joins
            ' the login table to the trip code table to get that login's state.
            If String.IsNullOrEmpty(cTRIP_CODE) = False Then
                'Traemos el estado del login
                drSql = SqlHelper.ExecuteDatatable(String.Concat("SELECT LO.state FROM tbl_xpress_login AS LO " + _
                                                " INNER JOIN tbl_xpress_trip_code AS TC ON TC.id_xpress_login = LO.id_xpress_login " + _
                                                " WHERE TC.trip_code = '" + cTRIP_CODE.Replace("'", "''") + "'", ""), CONFIG.SystemConnectionString)
                'Si hay login de xpress con el codigo y se cargo el estado
                If drSql Is Nothing = False Then
                    If drSql.Rows.Count > 0 Then
                        strState = ""
                        ' A second query gives a state from its first row. The login-state layout
                        ' below applies only when that value equals the literal it is compared
                        ' with.
                        drState = SqlHelper.ExecuteDatatable("", CONFIG.SystemConnectionString)
                        If drState Is Nothing = False Then
                            If drState.Rows.Count > 0 Then
                                strState = drState.Rows(0)("").ToString().Trim()
                            End If
                        End If
                        If strState = "" Then
                            strStateTC = drSql.Rows(0)("state").ToString().Trim()
                            If strStateTC.ToString().Trim() = String.Empty Then
                                strStateTC = ""
                            End If
                            ' Each branch makes three visibility calls and three enable calls in a
                            ' different mix. Select Case runs only the first branch whose literal
                            ' equals the login state.
                            Select Case strStateTC
                                Case ""
                                    sender.Book.Header.SetVisible("", False)
                                    sender.Book.Header.SetVisible("", False)
                                    sender.Book.Header.SetVisible("", False)
                                    sender.Book.Header.SetEnabled("", True)
                                    sender.Book.Header.SetEnabled("", True)
                                    sender.Book.Header.SetEnabled("", True)
                                Case ""
                                    sender.Book.Header.SetVisible("", False)
                                    sender.Book.Header.SetVisible("", False)
                                    sender.Book.Header.SetVisible("", True)
                                    sender.Book.Header.SetEnabled("", True)
                                    sender.Book.Header.SetEnabled("", True)
                                    sender.Book.Header.SetEnabled("", False)
                                Case ""
                                    sender.Book.Header.SetVisible("", True)
                                    sender.Book.Header.SetVisible("", True)
                                    sender.Book.Header.SetVisible("", False)
                                    sender.Book.Header.SetEnabled("", False)
                                    sender.Book.Header.SetEnabled("", False)
                                    sender.Book.Header.SetEnabled("", True)
                            End Select
                        End If
                        Dim strTipo As String = String.Empty
                        ' This value is read from the first login row. When it matches any of the
                        ' three literals, a header value is overwritten.
                        strTipo = drSql.Rows(0)("").ToString().Trim()
                        If strTipo = "" Or strTipo = "" Or strTipo = "" Then
                            sender.Book.Header.SetValue("", "")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and swallowed, so the layout may stay half applied.
            MessageBox.Show(String.Format("Error consultando login xpress.{0}", ex.Message))
        End Try
    End Function

    Private Shared Function ReadSelectedValue(ByVal sender As Object, ByVal e As Object) As Boolean
        Dim strValue As String
        Try
            strValue = String.Empty
            If sender.Book.Header Is Nothing = False Then
                ' The detail value is read and trimmed.
                strValue = sender.Book.Detail.GetValue("").ToString().Trim()
            End If
            ' It is written back only when non-empty, so a stored value loses its surrounding
            ' whitespace.
            If String.IsNullOrEmpty(strValue) = False Then
                sender.Book.Detail.SetValue("", strValue)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("", ex.Message))
        End Try
    End Function
End Class
