' Writes entries to the Bitacora log table and reads, counts, sizes and archives them, all through
' SqlHelper with SQL text built in place. Each instance keeps a ConnectionString, filled by the
' constructor from CONFIG when available, and every query runs on it. The insert methods first
' check CONFIG.PassConnectionString and report any failure as 0. GetBitacora with a date range
' lists rows of one log type and maps each through the DataRow overload. CleanBitacora moves rows
' older than a number of days into BitacoraHistory and deletes them, and SpaceUsed reports the
' table's reserved space in megabytes.
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.Funciones
Imports System.Text.RegularExpressions

Namespace Welravia.DataLayer
Public Class CLS_Bitacora

    ''' <summary>
    ''' Target of every query in this class; it stays Nothing unless the constructor or the caller
    ''' sets it.
    ''' </summary>
    Public Property ConnectionString As String

#Region " Constructor "

    ''' <summary>
    ''' ConnectionString stays Nothing when CONFIG is missing or has no Welravia string, so callers
    ''' must set it before any query.
    ''' </summary>
    Public Sub New()
        If CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.WelraviaConnectionString) Then
            ConnectionString = CONFIG.WelraviaConnectionString
        End If
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Returns the new LogID taken from scope_identity, or 0 when the connection check fails or any
    ''' step throws, because the exception is swallowed.
    ''' </summary>
    Public Function PushBitacora(ByVal UserId As Integer, ByVal [LogType] As CLS_BitacoraInfo.eType, ByVal LogMessage As String, _
                                 ByVal StationName As String) As Integer
        Try
            If SqlHelper.VerifyDatabaseConnection(CONFIG.PassConnectionString) Then
                Dim st As New StringBuilder("declare @LogType int, @LogDate datetime, @LogDateSt varchar(25);")
                st.AppendLine()
                ' LogDate is filled from the server's getdate(), so it records server time rather
                ' than client time; the message and station go through sqlEscape, while the user
                ' id and the log type go in as bare numbers.
                st.AppendLine(String.Format("select @LogDate = getdate(), @LogDateSt = '{1}', @LogType = {2}; insert into Bitacora(UserID, LogDate, LogType, LogMessage, StationName) values ({0}, @LogDate, @LogType, '{3}', '{4}');", _
                             UserId, Now.ToShortTimeString(), CType([LogType], Integer), sqlEscape(LogMessage), sqlEscape(StationName)))
                st.AppendLine("select scope_identity() as ID;")
                ' The batch runs on ConnectionString, and CInt converts scope_identity's numeric
                ' result to the integer id.
                Dim Id As Integer = CInt(SqlHelper.ExecuteScalar(st.ToString(), ConnectionString))
                Return Id
            End If
        Catch
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Records the same entry as the other overload plus product, form, initials, element, version
    ''' and user name. A Nothing User throws inside the Try, so the call returns 0.
    ''' </summary>
    Public Function PushBitacora(ByVal User As CLS_USUARIO, ByVal [LogType] As CLS_BitacoraInfo.eType, ByVal LogMessage As String, _
                                ByVal StationName As String, ByVal SateliteProductName As String, ByVal formName As String, _
                                ByVal element As CLS_OptionTypeInfo.eMinetraElement, ByVal Version As String) As Integer
        Try
            If SqlHelper.VerifyDatabaseConnection(CONFIG.PassConnectionString) Then
                Dim st As New StringBuilder("declare @LogType int, @LogDate datetime, @LogDateSt varchar(25);")
                st.AppendLine()
                st.AppendFormat("select @LogDate = getdate(), @LogDateSt = '{1}', @LogType = {2}; insert into Bitacora(UserID, LogDate, LogType, LogMessage, StationName, formDesktop, formName, initials, elementType, Version, nombre) values ({0}, @LogDate, @LogType, '{3}', '{4}', '{5}', '{6}', '{7}', {8}, '{9}', '{10}');", _
                             User.ID, Now.ToShortTimeString(), CType([LogType], Integer), sqlEscape(LogMessage), sqlEscape(StationName), Replace(SateliteProductName, "'", "''"), Replace(formName, "'", "''"), Replace(User.Iniciales, "'", "''"), Integer.Parse(CInt(element)), Replace(Version, "'", "''"), Replace(User.Nombre, "'", "''"))
                ' AppendFormat adds no line break, so this ends the insert line before the
                ' scope_identity select.
                st.AppendLine()
                st.AppendLine("select scope_identity() as ID;")
                Dim Id As Integer = CInt(SqlHelper.ExecuteScalar(st.ToString(), ConnectionString))
                Return Id
            End If
        Catch
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Dates are formatted without a time, so the upper bound is midnight at the start of
    ''' FinalDate. The inner join drops log rows whose UserId has no row in Minetra_Users.
    ''' </summary>
    Public Function GetSimpleReport(ByVal InitialDate As DateTime, ByVal FinalDate As DateTime) As DataTable
        Return SqlHelper.ExecuteDatatable("use " & CONFIG.DbPass & " select Bitacora.LogID, Bitacora.UserID, Bitacora.LogType, Bitacora.LogMessage, " & _
                                          "CONVERT(varchar(10), Bitacora.LogDate, 103) + ' ' + LogDateSt [LogDate], " & _
                                          "UserData.UserInitials, UserData.UserName, Bitacora.StationName " & _
                                          "from Bitacora inner join [GeneralDB].[dbo].[Minetra_Users] UserData on Bitacora.UserId = UserData.UserId " & _
                                          "where Bitacora.LogDate >= '" & Format(InitialDate, "yyyy-MM-dd") & "' and Bitacora.LogDate <= '" & Format(FinalDate, "yyyy-MM-dd") & "' " & _
                                          "order by Bitacora.LogDate ASC", ConnectionString)
    End Function

    Public Function GetSimpleReport(ByVal InitialDate As DateTime, ByVal FinalDate As DateTime, ByVal UserId As String) As DataTable
        Return SqlHelper.ExecuteDatatable("use " & CONFIG.DbPass & " select Bitacora.LogID, Bitacora.UserID, Bitacora.LogType, Bitacora.LogMessage, " & _
                                          "CONVERT(varchar(10), Bitacora.LogDate, 103) + ' ' + LogDateSt [LogDate], " & _
                                          "UserData.UserInitials, UserData.UserName, Bitacora.StationName " & _
                                          "from Bitacora inner join [GeneralDB].[dbo].[Minetra_Users] UserData on Bitacora.UserId = UserData.UserId " & _
                                          "where Bitacora.LogDate >= '" & Format(InitialDate, "yyyy-MM-dd") & "' and Bitacora.LogDate <= '" & Format(FinalDate, "yyyy-MM-dd") & "' " & _
                                          "and UserData.UserInitials = '" & Replace(UserId, "'", "''") & "' " & _
                                          "order by Bitacora.LogDate ASC", ConnectionString)
    End Function

    ''' <summary>
    ''' Returns True when at least one row of the given type falls in the range. It returns False
    ''' when the scalar is Nothing or not numeric, and the bounds are date-only, as in
    ''' GetSimpleReport.
    ''' </summary>
    Public Function ExisteEnBitacora(ByVal InitialDate As DateTime, ByVal FinalDate As DateTime, ByVal TipoBitacora As CLS_BitacoraInfo.eType) As Boolean
        Dim Resultado As Object = SqlHelper.ExecuteScalar(String.Format( _
            "SELECT COUNT(1) FROM Bitacora WHERE LogDate >= '" & Format(InitialDate, "yyyy-MM-dd") & "' AND LogDate <= '" & Format(FinalDate, "yyyy-MM-dd") & "' " & _
            "AND LogType = {0}", _
            CInt(TipoBitacora)), ConnectionString)
        If Not Resultado Is Nothing Then
            If IsNumeric(Resultado) Then
                Return CInt(Resultado) > 0
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, when nothing matches; the rows come back newest first.
    ''' </summary>
    Public Function GetBitacora(ByVal InitialDate As DateTime, ByVal FinalDate As DateTime, ByVal TipoBitacora As CLS_BitacoraInfo.eType, ByVal Mensaje As String) As List(Of CLS_BitacoraInfo)
        Dim BitacoraList As List(Of CLS_BitacoraInfo) = Nothing
        '
        Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format( _
       "use " & CONFIG.DbPass & " SELECT LogID, UserId, logType, Bitacora.logDate, CONVERT(varchar(50), Bitacora.LogDate, 103) [logDateSt], logMessage, Bitacora.StationName " & _
       "FROM Bitacora WHERE LogType = {0} AND Bitacora.LogDate >= '{1}' AND Bitacora.LogDate <= '{2}' ORDER BY Bitacora.LogDate DESC", _
       CInt(TipoBitacora), _
        Format(InitialDate, "yyyy-MM-dd"), Format(FinalDate, "yyyy-MM-dd"), Mensaje), ConnectionString)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                BitacoraList = New List(Of CLS_BitacoraInfo)()
                '
                For Each bmRow As DataRow In dt.Rows
                    BitacoraList.Add(Me.GetBitacora(bmRow))
                Next
            End If
        End If
        '
        Return BitacoraList
    End Function

    ''' <summary>
    ''' LogDate, LogID, LogType and UserID are set only when not DBNull, so they otherwise keep
    ''' their defaults. Message and Station become an empty string for DBNull because
    ''' DBNull.ToString returns one. A Nothing row throws.
    ''' </summary>
    Public Function GetBitacora(ByVal Row As DataRow) As CLS_BitacoraInfo
        If Not Row Is Nothing Then
            Dim Bitacora As New CLS_BitacoraInfo()
            '
            If Not IsDBNull(Row("LogDate")) Then
                ' DataRow column lookup ignores case, so the logDate column selected by
                ' GetBitacora matches "LogDate" here.
                Bitacora.CreationDate = Row("LogDate")
            End If
            If Not IsDBNull(Row("LogID")) Then
                Bitacora.Id = CInt(Row("LogID"))
            End If
            If Not IsDBNull(Row("LogType")) Then
                Bitacora.LogType = CType(Row("LogType"), CLS_BitacoraInfo.eType)
            End If
            Bitacora.Message = Row("LogMessage").ToString().Trim()
            Bitacora.Station = Row("StationName").ToString().Trim()
            '
            If Not IsDBNull(Row("UserID")) Then
                Bitacora.UserId = CInt(Row("UserID"))
            End If
            Return Bitacora
        Else
            Throw New Exception("Error al hacer el mapeo del log.")
        End If
    End Function

    Public Function SpaceUsed(ByVal Dias As Integer) As Single
        Try
            Dim st As New StringBuilder()
            st.AppendFormat("DECLARE @LOGDATE AS DATETIME; SET @LOGDATE = DATEADD(day, -{0}, CONVERT(DATETIME,CONVERT(VARCHAR(10),GETDATE(),103), 103)); ", Dias)
            ' UPDATEUSAGE refreshes the stored page counts so that sp_spaceused reports current
            ' sizes.
            st.AppendLine("DBCC UPDATEUSAGE (0) WITH NO_INFOMSGS;")
            st.AppendLine("EXEC sp_spaceused [Bitacora]")
            st.AppendLine("SELECT COUNT(*) AS CNT FROM dbo.Bitacora WHERE LogDate < @LOGDATE")
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(st.ToString(), ConnectionString, 3600)
            Dim reg As New Regex("(KB.*)")
            ' The regex strips "KB" and everything after it. For example, "2048 KB" becomes "2048
            ' ", which gives 2048 / 1024 = 2 MB.
            Return CSng(reg.Replace(dt.Rows(0)("reserved").ToString(), String.Empty)) / 1024
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener la cantidad de espacio usado, {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the delete removed at least one row.
    ''' </summary>
    Public Function CleanBitacora(ByVal Dias As Integer) As Boolean
        Dim st As New StringBuilder("declare @PageCount as int;")
        st.AppendLine()
        st.AppendLine("INSERT INTO [BitacoraHistory]([LogID],[UserID],[LogType],[LogDate],[LogMessage],[LogDateSt],[StationName],[formDesktop],[formName],[initials],[elementType],[Version],[nombre])")
        ' DATEDIFF(d, ...) counts calendar-day boundaries, not 24-hour spans. With Dias = 30, a
        ' row from 31 days ago gives 31 > 30 and is archived, while a row from 30 days ago stays.
        ' Rows are copied into history before the delete with the same predicate removes them.
        st.AppendFormat("SELECT [LogID],[UserID],[LogType],[LogDate],[LogMessage],[LogDateSt],[StationName],[formDesktop],[formName],[initials],[elementType],[Version],[nombre] FROM [Bitacora] WHERE DATEDIFF(d, LogDate, getdate()) > {0};", Dias)
        st.AppendLine("delete from Bitacora where DATEDIFF(d, LogDate, getdate()) > " & Dias & ";")
        ' @@ROWCOUNT must be read right after the delete, because any statement in between would
        ' reset it.
        st.AppendLine("SET @PageCount = @@ROWCOUNT;")
        st.AppendLine("if (@PageCount > 0)")
        st.AppendLine("BEGIN")
        ' The table maintenance runs only when rows were actually deleted.
        st.AppendLine("DBCC CLEANTABLE (0, Bitacora) WITH NO_INFOMSGS;")
        st.AppendLine("DBCC UPDATEUSAGE (0) WITH NO_INFOMSGS;")
        st.AppendLine("SELECT 1;")
        st.AppendLine("END")
        st.AppendLine("ELSE")
        st.AppendLine("SELECT 0;")
        Return Convert.ToInt32(SqlHelper.ExecuteScalar(st.ToString(), ConnectionString, 900)) = 1
    End Function

#End Region


End Class
End Namespace
