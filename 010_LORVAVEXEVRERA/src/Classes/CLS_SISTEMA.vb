' Reads the IN_Sistema table through SqlHelper. It can load the whole table sorted by name, look
' up the Clave for a numeric Id, or look up the Id for a Clave. Each lookup has one overload that
' takes a connection string and one that defaults to [GLOBAL].CONFIG.PassConnectionString. The
' full listing swallows errors and returns Nothing, while the lookups rethrow wrapped exceptions.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
Public Class CLS_SISTEMA
    Public Property Id As Int32
    Public Property Sistema As String
    Public Property Clave As String

#Region "Selects"

    Public Shared Function GetAllSistemas_() As DataTable
        Dim _Datos As DataTable = Nothing
        Try
            ' On any failure the exception is discarded and the caller receives Nothing instead of
            ' a table.
            _Datos = SqlHelper.ExecuteDatatable("SELECT * FROM IN_Sistema ORDER BY Sistema", [GLOBAL].CONFIG.CONN_STRING_PASS)
        Catch ex As Exception

        End Try

        Return _Datos

    End Function

    Public Shared Function GetClaveSistema(Id As Int32) As String
        Return GetClaveSistema(Id, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    Public Shared Function GetClaveSistema(Id As Int32, PassConnectionString As String) As String
        Try

            ' Id is an Int32, so formatting it into the SQL can only insert digits and a sign.
            Dim response = SqlHelper.ExecuteScalar(String.Format("SELECT TOP(1) Clave FROM IN_Sistema WHERE Id = {0}", Id), PassConnectionString)

            ' A missing row, a DBNull value, or a blank Clave all give Nothing, so callers need
            ' only one null check.
            If response Is Nothing OrElse IsDBNull(response) OrElse String.IsNullOrWhiteSpace(response.ToString()) Then Return Nothing

            Return response.ToString()

        Catch ex As Exception
            Throw New Exception(String.Format("Ocurrió un error obteniendo el aviso: {0}", ex.Message))
        End Try
    End Function

    Public Shared Function GetSistemaId(SystemCode As String) As Int32
        Return GetSistemaId(SystemCode, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    Public Shared Function GetSistemaId(SystemCode As String, PassConnectionString As String) As Int32
        Try

            ' A Nothing code is searched as an empty string, and single quotes are doubled, so O'X
            ' is sent as 'O''X'.
            Dim resTicket = SqlHelper.ExecuteScalar(String.Format("SELECT TOP 1 Id FROM IN_Sistema WHERE Clave = '{0}'", If(SystemCode, String.Empty).Replace("'", "''")), PassConnectionString)

            If resTicket IsNot Nothing AndAlso Not IsDBNull(resTicket) AndAlso IsNumeric(resTicket) Then

                ' Negative ids become 0, the same value returned for no match.
                Return Math.Max(0, CInt(resTicket))
            End If


        Catch ex As Exception

            Throw New Exception(String.Format("Ocurrió un error obteniendo el sistema: {0}", ex.Message), ex)
        End Try

        ' A non-numeric result or no row falls through to here, so 0 means no system was found.
        Return 0
    End Function

#End Region

End Class
End Namespace
