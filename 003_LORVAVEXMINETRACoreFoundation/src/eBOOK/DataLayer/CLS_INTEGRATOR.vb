Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text
Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Resolves a book's header table through CLS_MAESTRA and runs SQL against it, using the
    ''' connection string read from the global configuration at construction. GetDocumentId returns
    ''' the highest DOCUMENT_ID matching a caller-supplied WHERE condition. SaveRelationalFieldValue
    ''' sets DOCUMENT_ID_RELATIONAL for many rows with a single UPDATE. Both methods rewrap any
    ''' failure in a new Exception that carries the original message.
    ''' </summary>
    Public Class CLS_INTEGRATOR
        Public Property ConnectionString As String
        Public Sub New()
            ' When the configuration is missing or empty, ConnectionString stays Nothing; both
            ' methods read the property at call time, so it can still be set afterwards.
            If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString.ToString()
            End If
        End Sub
        ''' <summary>
        ''' Returns 0 when Filter is blank or no row matches, because execution then falls through
        ''' without a Return.
        ''' </summary>
        Public Function GetDocumentId(BookName As String, Filter As String) As Integer

            Try

                Dim objDB As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim _tableName As String = objDB.GetHeaderTableName(BookName)

                ' The Catch below rewraps this exception, so callers see this text only inside the
                ' outer trace message.
                If String.IsNullOrWhiteSpace(_tableName) Then Throw New Exception($"No se ha encontrado la tabla de encabezados para el libro [{BookName}].")

                If Not String.IsNullOrWhiteSpace(Filter) Then

                    Dim sql As New StringBuilder()
                    sql.AppendFormat("SELECT MAX(DOCUMENT_ID) AS DOCUMENT_ID FROM {0} WH" & "ERE {1}", _tableName, Filter)

                    Dim result As Object = SqlHelper.ExecuteScalar(sql.ToString(), ConnectionString)
                    ' MAX over zero matching rows yields DBNull, which this guard sends to the 0
                    ' fallback.
                    If result IsNot Nothing AndAlso Not IsDBNull(result) Then Return CInt(result)

                End If

            Catch ex As Exception
                Throw New Exception($"Error al obtener el ID del documento, trace [{ex.Message}]")
            End Try

        End Function
        Public Sub SaveRelationalFieldValue(BookName As String, dt As DataTable)

            Try
                ' An empty table, or an unknown book as checked below, exits silently rather than
                ' throwing.
                If dt Is Nothing OrElse dt.Rows.Count <= 0 Then Exit Sub

                Dim objDB As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim _tableName As String = objDB.GetHeaderTableName(BookName)
                If String.IsNullOrWhiteSpace(_tableName) Then Exit Sub

                Dim sb As New System.Text.StringBuilder
                sb.AppendFormat("UPDATE {0} SET ", _tableName)
                Dim _set As New StringBuilder("DOCUMENT_ID_RELATIONAL=CASE DOCUMENT_ID"), _where As New StringBuilder("DOCUMENT_ID IN (")
                _set.AppendLine()
                _where.AppendLine()
                Dim _whereIn As Boolean = True

                ' Rows (5,9) and (7,3) give roughly "CASE DOCUMENT_ID WHEN 5 THEN 9 WHEN 7 THEN 3
                ' END WHERE DOCUMENT_ID IN (5,7)". The _whereIn flag adds separators only between
                ' rows.
                For Each dr As DataRow In dt.Rows
                    If Not _whereIn Then
                        _set.Append(" ")
                        _where.Append(",")
                    End If
                    _set.AppendFormat(" WHEN {0} THEN {1}", dr("DOCUMENT_ID").ToString().Trim(), dr("DOCUMENT_ID_RELATIONAL").ToString().Trim())
                    _where.AppendFormat("{0}", dr("DOCUMENT_ID").ToString().Trim())
                    _whereIn = False
                Next

                ' Every id in the IN list also has a WHEN branch, so the CASE needs no ELSE.
                sb.AppendFormat("{0} END WHERE {1})", _set.ToString(), _where.ToString())
                SqlHelper.ExecuteNonQuery(sb.ToString(), ConnectionString)

            Catch ex As Exception
                Throw New Exception($"No se han podido guardar documentos relacionados, trace [{ex.Message}]")
            End Try

        End Sub
    End Class
End Namespace
