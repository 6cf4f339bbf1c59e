' Keeps a per-device login retry counter in the aux_bloqueos table, with one row per MAC string.
' Each database method picks its connection string through GetConnectionString and throws when it
' is empty. Each method catches any exception and rethrows a new one carrying only the message,
' prefixed with its own name. IncreaseLoginRetries and ResetLoginRetries first call ExistMAC, then
' either update the existing row or call InsertLoginRetries to create one.
Imports LORVAVEX.EVRERA
Namespace DORVOVIK.DataLayer
Public Class CLS_LockTable
    ''' <summary>
    ''' Reports whether dbo.aux_bloqueos exists: the batch always selects a single value, 1 or 0,
    ''' which CBool turns into True or False.
    ''' </summary>
    Public Shared Function ExitsTable() As Boolean
        Try
            Dim connectionString As String = GetConnectionString()
            If Not String.IsNullOrEmpty(connectionString) Then
                Dim query As New System.Text.StringBuilder("")
                query.AppendLine()
                query.AppendLine("IF OBJECT_ID('dbo.aux_bloqueos') IS NOT NULL")
                query.AppendLine("	SELECT 1 AS r")
                query.AppendLine("ELSE")
                query.AppendLine("	SELECT 0 AS r")
                Return CBool(DataAccess.SqlHelper.ExecuteScalar(query.ToString(), connectionString))
            Else
                Throw New Exception("No se encontró el connection string.")
            End If
        Catch ex As Exception
            ' Only the message is kept, so prefixes stack through nested calls: a failure inside
            ' ExistMAC called from IncreaseLoginRetries surfaces as "IncreaseLoginRetries -
            ' ExistMAC - ...".
            Throw New Exception("ExitsTable - " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the intento value from the first matching row. It returns 0 when no row matches, so
    ''' a device that has never failed reads the same as one that was reset.
    ''' </summary>
    Public Shared Function GetLoginRetries(ByVal MAC As String) As Integer
        Try
            Dim connectionString As String = GetConnectionString()
            If Not String.IsNullOrEmpty(connectionString) Then
                Dim tb As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select intento from aux_bloqueos where MAC='{0}'", EscapeSql(MAC)), connectionString)
                If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
                    Return CInt(tb.Rows(0)("intento"))
                Else
                    Return 0
                End If
            Else
                Throw New Exception("No se encontró el connection string.")
            End If
        Catch ex As Exception
            Throw New Exception("GetLoginRetries - " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' True as soon as one row has this MAC; the query does not count duplicate rows.
    ''' </summary>
    Private Shared Function ExistMAC(ByVal MAC As String) As Boolean
        Try
            Dim connectionString As String = GetConnectionString()
            If Not String.IsNullOrEmpty(connectionString) Then
                Dim tb As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select MAC from aux_bloqueos where mac='{0}'", EscapeSql(MAC)), connectionString)
                If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Throw New Exception("No se encontró el connection string.")
            End If
        Catch ex As Exception
            Throw New Exception("ExistMAC - " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Creates the device row with FechaBLok set to the server time from GETDATE(). Returns True
    ''' when the insert reports at least one affected row.
    ''' </summary>
    Private Shared Function InsertLoginRetries(ByVal MAC As String, ByVal Info_Equipo As String, ByVal retries As Integer) As Boolean
        Try
            Dim connectionString As String = CLS_LockTable.GetConnectionString()
            If Not String.IsNullOrEmpty(connectionString) Then
                ' Format indexes do not follow the column order: {0} is retries, written unquoted
                ' as a number, while {1} is MAC and {2} is Info_Equipo, both quoted.
                If DataAccess.SqlHelper.ExecuteNonQuery(String.Format("insert into aux_bloqueos ([MAC],[Info_Equipo],[FechaBLok],[Intento]) VALUES ('{1}','{2}',GETDATE(),{0})", retries, EscapeSql(MAC), EscapeSql(Info_Equipo)), connectionString) > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Throw New Exception("No se encontró el connection string.")
            End If
        Catch ex As Exception
            Throw New Exception("InsertLoginRetries - " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Counts one more failed login. For example, an existing count of 2 becomes 3, while an
    ''' unknown MAC gets a new row starting at 1. Info_Equipo is used only on that insert.
    ''' </summary>
    Public Shared Function IncreaseLoginRetries(ByVal MAC As String, ByVal Info_Equipo As String) As Boolean
        Try
            'verifica el exist del dispositivo
            Dim connectionString As String = GetConnectionString()
            If Not String.IsNullOrEmpty(connectionString) Then
                If ExistMAC(MAC) Then
                    ' Returns False when the update touched no row.
                    If DataAccess.SqlHelper.ExecuteNonQuery(String.Format("update aux_bloqueos set intento=intento+1 where MAC='{0}'", EscapeSql(MAC)), connectionString) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If InsertLoginRetries(MAC, Info_Equipo, 1) Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                Throw New Exception("No se encontró el connection string.")
            End If
        Catch ex As Exception
            Throw New Exception("IncreaseLoginRetries - " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Sets the count back to 0. If no row exists yet, it inserts one with 0, so the device is
    ''' always present afterwards.
    ''' </summary>
    Public Shared Function ResetLoginRetries(ByVal MAC As String, ByVal Info_Equipo As String) As Boolean
        Try
            Dim connectionString As String = GetConnectionString()
            If Not String.IsNullOrEmpty(connectionString) Then
                If ExistMAC(MAC) Then
                    ' Only intento changes here; FechaBLok keeps the time of the original insert.
                    If DataAccess.SqlHelper.ExecuteNonQuery(String.Format("update aux_bloqueos set intento=0 where MAC='{0}'", EscapeSql(MAC)), connectionString) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If InsertLoginRetries(MAC, Info_Equipo, 0) Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                Throw New Exception("No se encontró el connection string.")
            End If
        Catch ex As Exception
            Throw New Exception("ResetLoginRetries - " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Obtiene el connection string en base al tipo de conexion que se tenga
    ''' </summary>
    Private Shared Function GetConnectionString() As String
        ' LoadFromDbMinetra decides between the corporate connection string and the local
        ' configuration's string.
        If [GLOBAL].LoadFromDbMinetra Then
            Return [GLOBAL].CONFIG_CORP.DbMinetraConnectionString
        Else
            Return [GLOBAL].CONFIG.CONN_STRING_PASS
        End If
    End Function
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then
            Return Nothing
        End If
        Return value.Replace("'", "''")
    End Function
End Class
End Namespace
