' Runs SQL Server commands through ADO.NET, with each call opening its own SqlConnection from
' ConnectionString. Each call binds optional named parameters, executes, and disposes the
' connection, command and adapter in a Finally block. The three Execute methods follow the same
' sequence and differ only in what they return and in their command timeout.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA

Public Class CLS_BaseDataObject

    Public Property ConnectionString As String

    ''' <summary>
    ''' ConnectionString stays Nothing when the global config is missing or has an empty connection
    ''' string, so a caller must set it before calling any Execute method.
    ''' </summary>
    Public Sub New()
        If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString.ToString
        End If
    End Sub

    Public Function ExecuteNonQuery(CommandText As String, ParamNames As String(), ParamValues As Object()) As Integer
        Dim cn As SqlConnection = New SqlConnection(ConnectionString)
        Dim cmd As SqlCommand = Nothing
        Dim rows As Integer

        Try
        cn.Open()

        cmd = New SqlCommand(CommandText, cn)

        ' Timeout is in seconds.
        cmd.CommandTimeout = 120 ' COMMANDTIMEOUT

        If ParamNames IsNot Nothing Then
            AddSqlParameters(cmd, ParamNames, ParamValues)
        End If

        rows = cmd.ExecuteNonQuery()

        cn.Close()
        Finally

        ' Disposal runs even when Open or the command throws, so the connection is released while
        ' the exception still propagates to the caller.
        If cn IsNot Nothing Then
            cn.Dispose()
        End If

        If cmd IsNot Nothing Then
            cmd.Dispose()
        End If
        End Try

        ' Holds the affected-row count reported by SQL Server, which is -1 for statements that
        ' report no row counts.
        Return rows
    End Function

    Public Function ExecuteScalar(CommandText As String, ParamNames As String(), ParamValues As Object()) As Object
        Dim cn As SqlConnection = New SqlConnection(ConnectionString)
        Dim value As Object = Nothing
        Dim cmd As SqlCommand = Nothing

        Try
        cn.Open()

        cmd = New SqlCommand(CommandText, cn)

        cmd.CommandTimeout = 120 ' COMMANDTIMEOUT

        If ParamNames IsNot Nothing Then
            AddSqlParameters(cmd, ParamNames, ParamValues)
        End If

        ' Returns the first column of the first row: Nothing when the result set is empty, or
        ' DBNull when that value is NULL.
        value = cmd.ExecuteScalar()
        cn.Close()
        Finally

        If cn IsNot Nothing Then
            cn.Dispose()
        End If

        If cmd IsNot Nothing Then
            cmd.Dispose()
        End If
        End Try

        Return value
    End Function

    Public Function ExecuteDatatable(CommandText As String, ParamNames As String(), ParamValues As Object()) As DataTable
        Dim dt As DataTable = New DataTable
        Dim cn As SqlConnection = New SqlConnection(ConnectionString)
        Dim cmd As SqlCommand = Nothing
        Dim da As SqlDataAdapter = Nothing

        Try
        cn.Open()

        cmd = New SqlCommand(CommandText, cn)

        ' Table reads get 480 seconds, four times the 120 used by the other two methods.
        cmd.CommandTimeout = 480 ' COMMANDTIMEOUT

        If ParamNames IsNot Nothing Then
            AddSqlParameters(cmd, ParamNames, ParamValues)
        End If

        da = New SqlDataAdapter(cmd)

        ' Fill uses the connection already opened above, and the filled DataTable stays usable
        ' after the connection and adapter are disposed.
        da.Fill(dt)
        cn.Close()
        Finally

        If cn IsNot Nothing Then
            cn.Dispose()
        End If

        If cmd IsNot Nothing Then
            cmd.Dispose()
        End If

        If da IsNot Nothing Then
            da.Dispose()
        End If
        End Try

        Return dt
    End Function

    Private Sub AddSqlParameters(ByVal cmd As SqlCommand, ByVal ParamNames() As String, ByVal ParamValues() As Object)
        Dim Index As Integer

        If ParamNames.Length = ParamValues.Length Then
            For Index = 0 To ParamNames.Length - 1
                cmd.Parameters.AddWithValue(ParamNames(Index), ParamValues(Index))
            Next
        End If
    End Sub

End Class
