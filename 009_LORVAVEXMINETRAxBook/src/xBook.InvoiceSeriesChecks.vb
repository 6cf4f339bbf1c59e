Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Partial Public Class xBook

    Public Shared Function eFact_ValidaSerieFacturas(ClientForm As Object, ClaveControl As Object) As Boolean

        Dim dtSQLConfiguracionSistemaEBILLING As DataTable, strSerieDefault As String, strSerie As String, intConsecutivo As Integer, intConsecutivoForm As Integer
        Dim bolRet As Boolean = True

        Try
            strSerieDefault = String.Empty

            Dim dt As DataTable = SqlHelper.ExecuteDatatable("",
                         CONFIG.SystemConnectionString)

            dtSQLConfiguracionSistemaEBILLING = dt

            If dtSQLConfiguracionSistemaEBILLING Is Nothing = False Then
                If dtSQLConfiguracionSistemaEBILLING.Rows.Count > 0 AndAlso dtSQLConfiguracionSistemaEBILLING.Rows(0)(String.Empty).ToString.Trim <> String.Empty Then
                    strSerieDefault = dtSQLConfiguracionSistemaEBILLING.Rows(0)(String.Empty).ToString.Trim
                End If
            End If

            strSerie = ClientForm.CUFormularioPadre1.GetObjetoControl("").ToString.Trim

            intConsecutivo = SqlHelper.ExecuteScalar(String.Format("", strSerieDefault, strSerie.Replace("'", "''")),
                         CONFIG.SystemConnectionString)

            If intConsecutivo = 0 Then
                bolRet = True
            Else
                intConsecutivo = SqlHelper.ExecuteScalar(String.Format("", strSerieDefault, strSerie.Replace("'", "''")),
                             CONFIG.SystemConnectionString)
                If ClientForm.TNTIngreso.TextBox.Text <> String.Empty Then
                    intConsecutivoForm = Convert.ToInt32(ClientForm.TNTIngreso.TextBox.Text)
                End If

                If intConsecutivo = intConsecutivoForm Then
                    bolRet = True

                Else
                    MsgBox(String.Format("", strSerie))
                    bolRet = False
                End If
            End If
        Catch ex As Exception
            MsgBox(String.Format("", ex.Message))
            bolRet = False
        End Try

        Return bolRet
    End Function

    Private Shared Function ApplyRowLookup(ClientForm As Object, ClaveControl As Object) As Boolean

        Dim dgvDetalle As DataGridView, strLista As String, drFila As DataRow
        Dim strCodigo As String, strSerie As String, strCantidad As String

        Try
            Try
                dgvDetalle = CType(ClaveControl, DataGridView)
            Catch ex As Exception
                Return True
            End Try

            If Not String.IsNullOrEmpty(CStr(dgvDetalle.CurrentRow.Cells("").Value)) AndAlso dgvDetalle.CurrentRow.Cells("").Value.ToString.Trim <> String.Empty Then
                strCodigo = CStr(dgvDetalle.CurrentRow.Cells("").Value)
                strCantidad = CStr(dgvDetalle.CurrentRow.Cells("").Value)
                strSerie = ClientForm.CUFormularioPadre1.GetObjetoControl("").ToString.Trim

                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("", strSerie, strCodigo, strCantidad),
                             CONFIG.SystemConnectionString)

                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim drPrimera As DataRow = dt.Rows(0)
                    dgvDetalle.CurrentRow.Cells("").Value = Math.Round(drPrimera("") / strCantidad, 5)
                    Return True
                End If

                dt = SqlHelper.ExecuteDatatable(String.Format("", strSerie, strCodigo),
                             CONFIG.SystemConnectionString)

                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    strLista = String.Empty
                    For Each drFila In dt.Rows
                        strLista = IIf(strLista = String.Empty, drFila("").ToString, String.Format("", strLista, drFila("").ToString))
                    Next
                    MsgBox(String.Format("", strCodigo, strLista))
                    Return False
                End If

                MsgBox("")
                Return False
            End If
        Catch ex As Exception
            MsgBox(String.Format("", ex.Message))
        End Try
    End Function

    Private Shared Function ValidateInvoiceSeries(ClientForm As Object, ClaveControl As Object) As Boolean

        Dim strNumero As String, intIngreso As Integer, strSQL As String
        Dim objBookInfo As CLS_BookInfo, dtDocumento As DataTable, dtIngreso As DataTable

        Try
            strNumero = CStr(ClaveControl.EditingControl.Text)

            Try
                intIngreso = Convert.ToInt32(ClientForm.TNTIngreso.TextBox.Text)
            Catch ex As Exception
                intIngreso = 0
            End Try

            Try
                If strNumero = String.Empty Or strNumero.Trim = "" Then
                    Return True
                End If
                If strNumero.Length >= 2 AndAlso strNumero.Substring(0, 2).ToUpper = "" Then
                    Return True
                End If
                If strNumero.Length >= 5 AndAlso strNumero.Substring(0, 5).ToUpper = "" Then
                    Return True
                End If
            Catch ex As Exception
                Return True
            End Try

            objBookInfo = New CLS_Book().GetBook(ClientForm.BookID)

            If IsNumeric(strNumero.Substring(0, 1)) Then
                strSQL = String.Format("", objBookInfo.HeaderTableName, objBookInfo.DetailTableName, strNumero.Replace("'", "''"), strNumero.ToString.Replace("'", "''"))
            Else
                strSQL = String.Format("", objBookInfo.HeaderTableName, objBookInfo.DetailTableName, strNumero.Replace("'", "''"), strNumero.Substring(1).Replace("'", "''"), strNumero.Substring(0, 1).Replace("'", "''"))
            End If

            dtDocumento = New DataTable
            dtDocumento = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)

            If dtDocumento.Rows.Count > 0 Then
                MessageBox.Show(String.Format("", dtDocumento.Rows(0)("").ToString, dtDocumento.Rows(0)("").ToString))
                Return False
            End If

            Dim strSQLIngreso As String = String.Format("", objBookInfo.HeaderTableName, objBookInfo.DetailTableName, strNumero.Replace("'", "''"), strNumero.Substring(1).Replace("'", "''"), strNumero.Substring(0, 1).Replace("'", "''"))
            dtIngreso = New DataTable
            dtIngreso = SqlHelper.ExecuteDatatable(strSQLIngreso, CONFIG.SystemConnectionString)

            If dtIngreso.Rows.Count > 0 AndAlso intIngreso <> Convert.ToInt32(dtIngreso.Rows(0)("").ToString) Then
                MessageBox.Show(String.Format("", dtIngreso.Rows(0)("").ToString))
                Return False
            End If

            ClientForm.CUFormularioPadre1.SetObjetoControl("", strNumero)

            Return True
        Catch ex As Exception
            MsgBox(String.Format("", ex.Message))
            Return False
        End Try
    End Function

    Private Shared Function ValidateGridRowNumber(ClientForm As Object, ClaveControl As Object) As Boolean

        Dim dgvDetalle As DataGridView, strValor As String, strNumero As String, intIngreso As Integer
        Dim objBookInfo As CLS_BookInfo, dtDocumento As DataTable, dtIngreso As DataTable

        Try
            Try
                dgvDetalle = CType(ClaveControl, DataGridView)
            Catch ex As Exception
                Return True
            End Try

            strValor = IIf(IsDBNull(dgvDetalle.CurrentRow.Cells("").Value), String.Empty, dgvDetalle.CurrentRow.Cells("").Value)

            If String.IsNullOrEmpty(strValor) Then
                Return True
            End If

            dgvDetalle.CurrentRow.Cells("").Value = String.Empty
            dgvDetalle.CurrentRow.Cells("").Value = 0

            If IsNumeric(strValor) Then
                dgvDetalle.CurrentRow.Cells("").Value = strValor
            Else
                dgvDetalle.CurrentRow.Cells("").Value = strValor.Substring(0, 1)
                dgvDetalle.CurrentRow.Cells("").Value = strValor.Substring(1)
            End If

            strNumero = CStr(dgvDetalle.CurrentRow.Cells("").Value)

            Try
                intIngreso = Convert.ToInt32(ClientForm.TNTIngreso.TextBox.Text)
            Catch ex As Exception
                intIngreso = 0
            End Try

            If strNumero = String.Empty Or strNumero.Trim = "" Then
                Return True
            End If

            objBookInfo = New CLS_Book().GetBook(ClientForm.BookID)

            Dim strSQL As String = String.Format("", objBookInfo.HeaderTableName, objBookInfo.DetailTableName, strNumero, dgvDetalle.CurrentRow.Cells("").Value)
            dtDocumento = New DataTable
            dtDocumento = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)

            If dtDocumento.Rows.Count > 0 Then
                MessageBox.Show(String.Format("", dtDocumento.Rows(0)("").ToString, dtDocumento.Rows(0)("").ToString))
                Return False
            End If

            Dim strSQLIngreso As String = String.Format("", objBookInfo.HeaderTableName, objBookInfo.DetailTableName, strNumero, dgvDetalle.CurrentRow.Cells("").Value)
            dtIngreso = New DataTable
            dtIngreso = SqlHelper.ExecuteDatatable(strSQLIngreso, CONFIG.SystemConnectionString)

            If dtIngreso.Rows.Count > 0 AndAlso intIngreso <> Convert.ToInt32(dtIngreso.Rows(0)("").ToString) Then
                MessageBox.Show(String.Format("", dtIngreso.Rows(0)("").ToString))
                Return False
            End If

            LookupCellValues(ClientForm, ClaveControl)

            Return True
        Catch ex As Exception
            MsgBox(String.Format("", ex.Message))
            Return False
        End Try
    End Function

End Class
