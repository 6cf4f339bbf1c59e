Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.Text

Namespace DORVOVIK.DataLayer
''' <summary>
''' Data access for user records: the GetEntityObject overloads read rows into CLS_UserInfo, the
''' script builders turn a CLS_UserInfo into insert or update SQL text from resource templates, and
''' Insert, Update, FindBy and GetSimpleHelpTable run that text through SqlHelper against
''' ConnectionString. Every public method catches any exception, writes the formatted message to the
''' console and throws a new plain Exception, so callers get only message text, not the original
''' exception type or stack.
''' </summary>
Public Class CLS_User
    ''' <summary>
    ''' Every query method passes this value to SqlHelper. It stays Nothing if the parameterless
    ''' constructor runs while CONFIG is Nothing.
    ''' </summary>
    Public Property ConnectionString As String
    Public Sub New()
        ' When CONFIG is Nothing the property is left unset, and a caller must assign
        ' ConnectionString before any query method runs.
        If CONFIG IsNot Nothing Then Me.ConnectionString = CONFIG.PassConnectionString
    End Sub
    Public Sub New(ConnectionString As String)
        Me.ConnectionString = ConnectionString
    End Sub
    ''' <summary>
    ''' Id is formatted straight into the UserSelectById template. Only the first returned row is
    ''' mapped and any further rows are ignored. Nothing comes back when SqlHelper returns no table
    ''' or an empty one.
    ''' </summary>
    Public Function GetEntityObject(Id As Integer) As CLS_UserInfo
        Dim dt As DataTable
        Dim obj As CLS_UserInfo = Nothing

        Try
            dt = SqlHelper.ExecuteDatatable(String.Format(My.Resources.UserSelectById, Id), Me.ConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    obj = GetEntityObject(dt.Rows(0))
                End If
            End If
        Catch ex As Exception
            ' Mapping failures from the DataRow overload arrive here already wrapped, so such a
            ' message ends up nested inside dataAccessErrorMessage twice.
            Dim s As String = String.Format(My.Resources.dataAccessErrorMessage, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
        Return obj
    End Function
    ''' <summary>
    ''' The Login resource fills template slot {0} and the escaped user name fills {1}, so the
    ''' column that is matched is whatever that resource holds. As with the Id lookup, the first row
    ''' wins and no match gives Nothing.
    ''' </summary>
    Public Function GetEntityObject(UserName As String) As CLS_UserInfo
        Dim dt As DataTable
        Dim obj As CLS_UserInfo = Nothing

        Try
            dt = SqlHelper.ExecuteDatatable(String.Format(My.Resources.UserSelectByName, My.Resources.Login, sqlEscape(UserName)), Me.ConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    obj = GetEntityObject(dt.Rows(0))
                End If
            End If
        Catch ex As Exception
            Dim s As String = String.Format(My.Resources.dataAccessErrorMessage, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
        Return obj
    End Function
    ''' <summary>
    ''' Nothing throws objNullMsg, which is then wrapped by the Catch below. Nullable numeric and
    ''' date columns are checked with IsDBNull and otherwise keep CLS_UserInfo's defaults. Text
    ''' columns go through ToString.Trim, so a DBNull there becomes an empty string. Every named
    ''' column must exist in the row, or the lookup throws.
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow) As CLS_UserInfo
        Try
            If Row IsNot Nothing Then
                Dim obj As New CLS_UserInfo
                With obj
                    If Not IsDBNull(Row(My.Resources.ChiefId)) Then .ChiefId = Row(My.Resources.ChiefId)
                    .Code = Row(My.Resources.Code).ToString.Trim
                    .Days = Row(My.Resources.Days).ToString.Trim
                    .Email = Row(My.Resources.Email).ToString.Trim
                    If Not IsDBNull(Row(My.Resources.FinalDay)) Then .FinalDay = Row(My.Resources.FinalDay)
                    ' FinalHour is assigned only when the value is non-null and also passes
                    ' IsDate. A value that is not a date keeps the default instead of raising an
                    ' error.
                    If Not IsDBNull(Row(My.Resources.FinalHour)) Then
                        If IsDate(Row(My.Resources.FinalHour)) Then
                            .FinalHour = Row(My.Resources.FinalHour)
                        End If
                    End If
                    If Not IsDBNull(Row(My.Resources.Id)) Then .Id = Row(My.Resources.Id)
                    If Not IsDBNull(Row(My.Resources.InitialDay)) Then .InitialDay = Row(My.Resources.InitialDay)
                    If Not IsDBNull(Row(My.Resources.InitialHour)) Then
                        If IsDate(Row(My.Resources.InitialHour)) Then
                            .InitialHour = Row(My.Resources.InitialHour)
                        End If
                    End If
                    .Initials = Row(My.Resources.Initials).ToString.Trim
                    If Not IsDBNull(Row(My.Resources.Level)) Then .Level = Row(My.Resources.Level)
                    .Login = Row(My.Resources.Login).ToString.Trim
                    .Name = Row(My.Resources.Name).ToString.Trim
                    ' The stored password is read through Decodifica_. GetInsertScript,
                    ' GetUpdateScript and FindBy all write it through Codifica_, so the two calls
                    ' must stay paired or stored passwords will no longer round-trip.
                    .Password = Decodifica_(Row(My.Resources.Password).ToString.Trim)
                    If Not IsDBNull(Row(My.Resources.PositionId)) Then .PositionId = Row(My.Resources.PositionId)
                    If Not IsDBNull(Row(My.Resources.UseMail)) Then
                        ' Only the value 1 sets UseMail to True. A 0, a 2 or a null leaves the
                        ' default. The script builders write the flag back as 1 or 0 to match this
                        ' rule.
                        If Row(My.Resources.UseMail) = 1 Then
                            .UseMail = True
                        End If
                    End If
                End With
                Return obj
            Else
                Throw New Exception(My.Resources.objNullMsg)
            End If
        Catch ex As Exception
            Dim s As String = String.Format(My.Resources.dataAccessErrorMessage, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function
    ''' <summary>
    ''' The INSERT text is built in two halves. First comes the column list from UsersInsert1
    ''' through UsersInsert3, then the value list from UserValues through UserValues4. Both halves
    ''' list the same 15 fields in the same order, from ChiefId to UseMail. Id is not among them.
    ''' The two sequences must stay aligned position by position when a field is added or moved.
    ''' </summary>
    Public Function GetInsertScript(User As CLS_UserInfo) As String
        Try
            If User IsNot Nothing Then
                Dim sb As New StringBuilder
                sb.Append(String.Format(My.Resources.UsersInsert1, My.Resources.ChiefId, My.Resources.Code, My.Resources.Days))
                sb.Append(String.Format(My.Resources.UsersInsert2, My.Resources.Email, My.Resources.FinalDay, My.Resources.FinalHour))
                ' UsersInsert2 is reused for the three middle column triples; only the opening and
                ' closing templates differ.
                sb.Append(String.Format(My.Resources.UsersInsert2, My.Resources.InitialDay, My.Resources.InitialHour, My.Resources.Initials))
                sb.Append(String.Format(My.Resources.UsersInsert2, My.Resources.Level, My.Resources.Login, My.Resources.Name))
                sb.Append(String.Format(My.Resources.UsersInsert3, My.Resources.Password, My.Resources.PositionId, My.Resources.UseMail))
                ' String fields go through sqlEscape before being formatted in, while numeric
                ' fields are formatted directly.
                sb.Append(String.Format(My.Resources.UserValues, User.ChiefId, sqlEscape(User.Code), sqlEscape(User.Days)))
                ' Hours are rendered with the HourFormat resource, which is the same format
                ' GetUpdateScript uses.
                sb.Append(String.Format(My.Resources.UserValues2, sqlEscape(User.Email), User.FinalDay, Format(User.FinalHour, My.Resources.HourFormat)))
                sb.Append(String.Format(My.Resources.UserValues3, User.InitialDay, Format(User.InitialHour, My.Resources.HourFormat), sqlEscape(User.Initials)))
                sb.Append(String.Format(My.Resources.UserValues3, User.Level, sqlEscape(User.Login), sqlEscape(User.Name)))
                ' The password is encoded by Codifica_ before it is escaped, and UseMail is
                ' written as 1 or 0.
                sb.Append(String.Format(My.Resources.UserValues4, sqlEscape(Codifica_(User.Password)), User.PositionId, IIf(User.UseMail, 1, 0)))
                Return sb.ToString
            Else
                Throw New Exception(My.Resources.objNullMsg)
            End If
        Catch ex As Exception
            Dim s As String = String.Format(My.Resources.dataAccessErrorInsertScript, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function
    ''' <summary>
    ''' Unlike GetInsertScript, this method has no Nothing check. A Nothing user fails on the first
    ''' member access and surfaces with the dataAccessErrorUpdateScript message instead of
    ''' objNullMsg. Update checks for Nothing first, so this path is reached only by direct callers.
    ''' </summary>
    Public Function GetUpdateScript(User As CLS_UserInfo) As String
        Try
            Dim sb As New StringBuilder
            ' Strings and formatted hours go through UserUpdate2, and integer fields go through
            ' UserUpdate3. UserUpdate1 opens the text, UserUpdate4 carries the last assignment,
            ' and UserUpdate5 appends the Id. The order of these calls matters for which template
            ' each field lands in.
            sb.Append(String.Format(My.Resources.UserUpdate1, My.Resources.ChiefId, User.ChiefId))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.Code, sqlEscape(User.Code)))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.Days, sqlEscape(User.Days)))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.Email, sqlEscape(User.Email)))
            sb.Append(String.Format(My.Resources.UserUpdate3, My.Resources.FinalDay, User.FinalDay))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.FinalHour, Format(User.FinalHour, My.Resources.HourFormat)))
            sb.Append(String.Format(My.Resources.UserUpdate3, My.Resources.InitialDay, User.InitialDay))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.InitialHour, Format(User.InitialHour, My.Resources.HourFormat)))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.Initials, sqlEscape(User.Initials)))
            sb.Append(String.Format(My.Resources.UserUpdate3, My.Resources.Level, User.Level))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.Login, sqlEscape(User.Login)))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.Name, sqlEscape(User.Name)))
            sb.Append(String.Format(My.Resources.UserUpdate2, My.Resources.Password, sqlEscape(Codifica_(User.Password))))
            sb.Append(String.Format(My.Resources.UserUpdate3, My.Resources.PositionId, User.PositionId))
            sb.Append(String.Format(My.Resources.UserUpdate4, My.Resources.UseMail, IIf(User.UseMail, 1, 0)))
            ' Id is never in the assigned list. It appears only here, after all the field
            ' assignments.
            sb.Append(String.Format(My.Resources.UserUpdate5, My.Resources.Id, User.Id))
            Return sb.ToString
        Catch ex As Exception
            Dim s As String = String.Format(My.Resources.dataAccessErrorUpdateScript, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function
    ''' <summary>
    ''' The insert script is embedded in the UsersInsertReturnId template, and the scalar that query
    ''' yields is converted to Integer and returned.
    ''' </summary>
    Public Function Insert(User As CLS_UserInfo) As Integer
        Try
            If User IsNot Nothing Then
                Dim r As Integer = SqlHelper.ExecuteScalar(String.Format(
                                                           My.Resources.UsersInsertReturnId,
                                                           GetInsertScript(User)), Me.ConnectionString)
                Return r
            Else
                ' A failure inside GetInsertScript is already wrapped with
                ' dataAccessErrorInsertScript, so it is wrapped a second time here with
                ' dataAccessErrorInserting.
                Throw New Exception(My.Resources.objNullMsg)
            End If
        Catch ex As Exception
            Dim s As String = String.Format(My.Resources.dataAccessErrorInserting, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function
    ''' <summary>
    ''' This mirrors Insert: the update script is embedded in UpdateWithReturn, and that query's
    ''' scalar is returned as an Integer.
    ''' </summary>
    Public Function Update(User As CLS_UserInfo) As Integer
        Try
            If User IsNot Nothing Then
                Dim r As Integer = SqlHelper.ExecuteScalar(String.Format(
                                                           My.Resources.UpdateWithReturn,
                                                           GetUpdateScript(User)), Me.ConnectionString)
                Return r
            Else
                Throw New Exception(My.Resources.objNullMsg)
            End If
        Catch ex As Exception
            Dim s As String = String.Format(My.Resources.dataAccessErrorUpdating, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function
    ''' <summary>
    ''' Works as query by example. A fresh CLS_UserInfo serves as the baseline, and each field of
    ''' User that differs from its default becomes one condition. For example, a user with only
    ''' Login set to "ana" yields a single Login condition. A field holding its default value can
    ''' therefore never be searched for. FinalHour, InitialHour and UseMail are never used as
    ''' criteria.
    ''' </summary>
    Public Function FindBy(User As CLS_UserInfo) As List(Of CLS_UserInfo)
        Dim List As List(Of CLS_UserInfo) = Nothing
        Try
            If User IsNot Nothing Then
                Dim criteria As New CLS_UserInfo
                Dim where As New StringBuilder
                With User
                    If .ChiefId <> criteria.ChiefId Then
                        ' The AND separator is added only once something has already been
                        ' appended, so the first condition has no leading separator.
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereInt, My.Resources.ChiefId, .ChiefId))
                    End If
                    ' String fields are compared trimmed and upper-cased. A value that differs
                    ' from the default only in spaces or case therefore adds no condition.
                    If .Code.ToString.Trim.ToUpper <> criteria.Code.Trim.ToUpper Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereString, My.Resources.Code, sqlEscape(.Code)))
                    End If
                    If .Days.ToString.Trim.ToUpper <> criteria.Days.Trim.ToUpper Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereString, My.Resources.Days, sqlEscape(.Days)))
                    End If
                    If .Email.ToString.Trim.ToUpper <> criteria.Email.Trim.ToUpper Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereString, My.Resources.Email, sqlEscape(.Email)))
                    End If
                    If .FinalDay <> criteria.FinalDay Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereInt, My.Resources.FinalDay, .FinalDay))
                    End If
                    If .Id <> criteria.Id Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereInt, My.Resources.Id, .Id))
                    End If
                    If .InitialDay <> criteria.InitialDay Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereInt, My.Resources.InitialDay, .InitialDay))
                    End If
                    If .Initials.Trim.ToUpper <> criteria.Initials.Trim.ToUpper Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereString, My.Resources.Initials, sqlEscape(.Initials)))
                    End If
                    If .Level <> criteria.Level Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereInt, My.Resources.Level, .Level))
                    End If
                    If .Login.Trim.ToUpper <> criteria.Login.Trim.ToUpper Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereString, My.Resources.Login, sqlEscape(.Login)))
                    End If
                    If .Name.Trim.ToUpper <> criteria.Name.Trim.ToUpper Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereString, My.Resources.Name, sqlEscape(.Name)))
                    End If
                    ' The plain password is compared with the default, but the condition uses the
                    ' Codifica_ form so that it matches the stored value.
                    If .Password.Trim.ToUpper <> criteria.Password.Trim.ToUpper Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereString, My.Resources.Password, sqlEscape(Codifica_(.Password))))
                    End If
                    If .PositionId <> criteria.PositionId Then
                        If where.ToString.Trim <> String.Empty Then
                            where.Append(My.Resources.SEPARATOR_AND)
                        End If
                        where.Append(String.Format(My.Resources.WhereInt, My.Resources.PositionId, .PositionId))
                    End If
                End With
                ' When no field differs from its default, "1=1" fills the template's condition
                ' slot and every row is returned.
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(My.Resources.FindByIdTemplate, If(where.Length > 0, where.ToString, "1=1")), Me.ConnectionString)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' The list is created only when rows come back. An empty result returns
                        ' Nothing, not an empty list.
                        List = New List(Of CLS_UserInfo)
                        For Each Row As DataRow In dt.Rows
                            ' A single row that fails to map aborts the whole search, and the
                            ' error is wrapped once more with dataAccessErrorFindBy.
                            List.Add(GetEntityObject(Row))
                        Next
                    End If
                End If
            Else
                Throw New Exception(My.Resources.objNullMsg)
            End If
        Catch ex As Exception
            Dim s As String = String.Format(My.Resources.dataAccessErrorFindBy, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
        Return List
    End Function
    ''' <summary>
    ''' Runs the UsersSimpleQuery resource as it stands and returns SqlHelper's table without
    ''' mapping it to CLS_UserInfo.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(My.Resources.UsersSimpleQuery, Me.ConnectionString)
            Return dt
        Catch ex As Exception
            Dim s As String = String.Format(My.Resources.dataAccessErrorHelpTable, ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function
End Class
End Namespace
