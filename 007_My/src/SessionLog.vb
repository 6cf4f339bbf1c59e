' Records and closes user access sessions in a SQL Server table, and limits how many accesses a
' user may log in one day. LogAccess builds a day key and a session stamp from the current time.
' Depending on the mode, it may first count the user's accesses for that day through
' CountAccesses, then inserts a row through InsertAccess and hands the stamp back through
' laSesion. CloseSession later updates the row matched by the user's initials, the system string
' and the session held in elUsuario.IniSesion. Every query is built by joining resource strings
' with values, and the initials pass through SqlText.
Imports System.Data.SqlClient
Imports System.Globalization
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Public NotInheritable Class SessionLog

#Region "Subs y Funcs Públicos"
    Public Shared Function LogAccess(ByVal elUsuario As CLS_USUARIO, ByVal laConnection As String, ByRef laSesion As String, ByVal elModo As String) As Integer

        Dim iRet As Integer
        Dim sFecha As String = GetDateKey(Now)
        laSesion = String.Empty
        Dim iAccesos As Integer
        Dim sSesion As String

        ' When the mode equals the same resource value that UpdateSessionClose writes as the
        ' state, the row is inserted without counting and the result is 0.
        If elModo = ResourceStrings.GetString(-389337773) Then
            sSesion = GetSessionStamp(Now)
            laSesion = sSesion
            InsertAccess(elUsuario.Iniciales, sFecha, sSesion, laConnection)
            iRet = 0
        Else
            iAccesos = CountAccesses(elUsuario.Iniciales, sFecha, laConnection)
            ' A row is inserted only when the day's count is 0 through 20. For example, a count of
            ' 20 inserts and returns 20, while 21 leaves laSesion empty and returns 21. A count of
            ' -1 (no result row) also skips the insert.
            If iAccesos >= 0 AndAlso iAccesos <= 20 Then
                sSesion = GetSessionStamp(Now)
                laSesion = sSesion
                InsertAccess(elUsuario.Iniciales, sFecha, sSesion, laConnection)
            End If
            If iAccesos < 0 Then
                iRet = -1
            Else
                iRet = iAccesos
            End If
        End If

        Return iRet

    End Function

    Public Shared Function CloseSession(ByVal elUsuario As CLS_USUARIO, ByVal laConnection As String) As Integer

        GetDateKey(Now)
        ' The session to close is read from elUsuario.IniSesion, so it must hold the stamp that
        ' LogAccess returned through laSesion. The result is 0 whatever the update returns.
        UpdateSessionClose(elUsuario.Iniciales, elUsuario.IniSesion, laConnection)
        Return 0

    End Function
#End Region

#Region "Subs y Funcs Privados"
    ''' <summary>
    ''' GetDateKey and ParseDateKey use the same format resource, so a key produced here parses back
    ''' with ParseDateKey.
    ''' </summary>
    Private Shared Function GetDateKey(ByVal laFecha As Date) As String
        Return Format(laFecha, ResourceStrings.GetString(-389337765))
    End Function

    Private Shared Function GetSessionStamp(ByVal laFecha As Date) As String
        Return Format(laFecha, ResourceStrings.GetString(-389337780))
    End Function

    Private Shared Function ParseDateKey(ByVal laFecha As String) As Date
        Return Date.ParseExact(laFecha, ResourceStrings.GetString(-389337765), CultureInfo.CurrentCulture)
    End Function

    Private Shared Function SqlText(ByVal elValor As String) As String
        ' Doubles each single quote so the value can sit inside a quoted SQL literal; for example,
        ' O'Neil becomes O''Neil.
        Return Replace(elValor, "'", "''")
    End Function

    Private Shared Function CountAccesses(ByVal lasIniciales As String, ByVal laFecha As String, ByVal laConnection As String) As Integer

        Dim cmd As SqlCommand
        Dim iRet As Integer
        Dim dt As DataTable
        Dim cn As SqlConnection = Nothing
        Dim sQuery As String
        Dim sIniciales As String = lasIniciales
        Dim sFecha As String = laFecha
        Dim sSistema As String = ResourceStrings.GetString(-389337753)

        dt = New DataTable()
        Try
            sQuery = ResourceStrings.GetString(-389337745) & SqlText(sIniciales) & ResourceStrings.GetString(-389337809) & sFecha & ResourceStrings.GetString(-389337639) & sSistema & ResourceStrings.GetString(-389337613)
            cn = New SqlConnection(laConnection)
            cn.Open()
            cmd = New SqlCommand()
            cmd.Connection = cn
            cmd.CommandTimeout = 999
            cmd.CommandText = sQuery
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dt)
            ' An empty result gives -1. A query error is shown to the user and gives 0, which
            ' LogAccess treats as an allowed count and so still inserts.
            If dt.Rows.Count > 0 Then
                iRet = CInt(dt.Rows(0)(ResourceStrings.GetString(-389337605)))
            Else
                iRet = -1
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389337619) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            iRet = 0
        Finally
            ' Disposing closes the connection even when Open or Fill threw.
            If cn IsNot Nothing Then cn.Dispose()
        End Try

        Return iRet

    End Function

    Private Shared Function InsertAccess(ByVal lasIniciales As String, ByVal laFecha As String, ByVal laSesion As String, ByVal laConnection As String) As Integer

        Dim iRet As Integer
        Dim sIniciales As String = lasIniciales
        Dim sFecha As String = laFecha
        Dim sSistema As String = ResourceStrings.GetString(-389337753)
        Dim sSesion As String = laSesion

        Try
            ' Errors are shown in a message box and returned as -1 rather than rethrown.
            SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389337688) & SqlText(sIniciales) & ResourceStrings.GetString(-389338096) & sFecha & ResourceStrings.GetString(-389338096) & sSistema & ResourceStrings.GetString(-389338096) & sSesion & ResourceStrings.GetString(-389338106), laConnection)
            iRet = 0
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389338099) & ex.Message, ResourceStrings.GetString(-389337692), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            iRet = -1
        End Try

        Return iRet

    End Function

    Private Shared Function UpdateSessionClose(ByVal lasIniciales As String, ByVal laSesion As String, ByVal laConnection As String) As Integer

        Dim iRet As Integer
        Dim sIniciales As String = lasIniciales
        Dim sSistema As String = ResourceStrings.GetString(-389337753)
        Dim sSesion As String = laSesion
        Dim sEstado As String = ResourceStrings.GetString(-389337773)

        Try
            ' If the connection check fails, no update runs and iRet keeps its default of 0, the
            ' same as success. Any exception returns -1 without a message.
            If SqlHelper.VerifyDatabaseConnection(laConnection) Then
                SqlHelper.ExecuteNonQuery(ResourceStrings.GetString(-389337914) & sEstado & ResourceStrings.GetString(-389337887) & SqlText(sIniciales) & ResourceStrings.GetString(-389337639) & sSistema & ResourceStrings.GetString(-389337959) & SqlText(sSesion) & ResourceStrings.GetString(-389337613), laConnection)
                iRet = 0
            End If
        Catch ex As Exception
            iRet = -1
        End Try

        Return iRet

    End Function
#End Region

End Class
