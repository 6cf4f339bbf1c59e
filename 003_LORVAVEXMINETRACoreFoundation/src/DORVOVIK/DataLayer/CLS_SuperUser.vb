Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects

Namespace DORVOVIK.DataLayer
''' <summary>
''' Data-access class for super-user records. It turns a CLS_SuperUserInfo into SQL text, runs that
''' text through DataAccess.SqlHelper against ConnectionString, and maps result rows back into
''' CLS_SuperUserInfo objects. Every method except the constructors catches any failure, writes a
''' prefixed message to the console and throws a new Exception carrying only that message text.
''' </summary>
Public Class CLS_SuperUser

#Region "Propiedades"

    ''' <summary>
    ''' Every SqlHelper call in this class uses this value. It stays Nothing when the parameterless
    ''' constructor finds no CONFIG_CORP.
    ''' </summary>
    Public Property ConnectionString As String

#End Region

#Region "Metodos"
    ''' <summary>
    ''' Reads the connection string from the global CONFIG_CORP. If CONFIG_CORP is Nothing it
    ''' returns early, so later database calls receive a Nothing connection string.
    ''' </summary>
    Public Sub New()
        If LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP Is Nothing Then Exit Sub
        ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString
    End Sub

    ''' <summary>
    ''' Lets a caller point the class at a specific database without going through the global
    ''' configuration.
    ''' </summary>
    Public Sub New(ConnectionString As String)
        Me.ConnectionString = ConnectionString
    End Sub

    ''' <summary>
    ''' Builds one INSERT statement. Both the column list and the VALUES list hold 16 entries in the
    ''' same order, so a column added or moved in one list must be matched at the same position in
    ''' the other.
    ''' </summary>
    Public Function GetInsertScript(User As CLS_SuperUserInfo) As String
        Try
            If User Is Nothing Then

                ' This throw sits inside the Try, so the caller sees it wrapped as "Error
                ' generating Insert Script:" followed by this text.
                Throw New Exception("Error to generate insert script object is null")
            End If

            Dim sBuilder As New Text.StringBuilder

            ' Column names go in as format arguments, three per call. Each chunk ends in a comma
            ' except the TELEFONO chunk, which closes the list.
            sBuilder.AppendFormat("INSERT INTO SEG_SUPER_USERS ({0},{1},{2},", "ChiefId", "CODE", "DAYS")
            sBuilder.AppendFormat("{0},{1},{2},", "EMAIL", "FINAL_DAY", "FINAL_HOUR")
            sBuilder.AppendFormat("{0},{1},{2},", "INITIAL_DAY", "INITIAL_HOUR", "INITIALS")
            sBuilder.AppendFormat("{0},{1},{2},", "LEVEL1", "LOGIN", "NAME_")
            sBuilder.AppendFormat("{0},{1},{2},", "PASSWORD", "POSITION_OF_EMPLOYEE", "USE_MAIL")
            sBuilder.AppendFormat("{0}) ", "TELEFONO")
            ' Numeric fields such as ChiefId go in unquoted. Text fields are quoted and passed
            ' through sqlEscape first.
            sBuilder.AppendFormat("VALUES ({0},'{1}','{2}',", User.ChiefId, LORVAVEX.EVRERA.Funciones.sqlEscape(User.Code), LORVAVEX.EVRERA.Funciones.sqlEscape(User.Days))
            ' Date-times are written with the pattern "MM/dd/yyyy hh:mm:ss tt", which puts the
            ' month first and uses a 12-hour clock with a designator. A time of 15:05:09 is
            ' written as 03:05:09 PM.
            sBuilder.AppendFormat("'{0}',{1},'{2}',", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Email), User.FinalDay, Format(User.FinalHour, "MM/dd/yyyy hh:mm:ss tt"))
            sBuilder.AppendFormat("{0},'{1}','{2}',", User.InitialDay, Format(User.InitialHour, "MM/dd/yyyy hh:mm:ss tt"), LORVAVEX.EVRERA.Funciones.sqlEscape(User.Initials))
            sBuilder.AppendFormat("{0},'{1}','{2}',", User.Level, LORVAVEX.EVRERA.Funciones.sqlEscape(User.Login), LORVAVEX.EVRERA.Funciones.sqlEscape(User.Name))
            ' The password goes through Codifica_ before sqlEscape, so the stored text is
            ' Codifica_'s output. UseMail becomes 1 or 0.
            sBuilder.AppendFormat("'{0}',{1},{2},", LORVAVEX.EVRERA.Funciones.sqlEscape(LORVAVEX.EVRERA.Funciones.Codifica_(User.Password)), User.PositionId, IIf(User.UseMail, 1, 0))
            sBuilder.AppendFormat("'{0}')", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Telefono))

            Return sBuilder.ToString

        Catch ex As Exception
            Dim err = String.Format("Error generating Insert Script:{0}", ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Same as the single-argument overload, but it adds a LICENSE column, for 17 entries. It names
    ''' the position column POSITION_ID and ignores User.PositionId.
    ''' </summary>
    Public Function GetInsertScript(User As CLS_SuperUserInfo, License As String) As String
        Try
            If User Is Nothing Then

                Throw New Exception("Error to generate insert script object is null")
            End If

            Dim sBuilder As New Text.StringBuilder

            sBuilder.AppendFormat("INSERT INTO SEG_SUPER_USERS ({0},{1},{2},", "ChiefId", "CODE", "DAYS")
            sBuilder.AppendFormat("{0},{1},{2},", "EMAIL", "FINAL_DAY", "FINAL_HOUR")
            sBuilder.AppendFormat("{0},{1},{2},", "INITIAL_DAY", "INITIAL_HOUR", "INITIALS")
            sBuilder.AppendFormat("{0},{1},{2},", "LEVEL1", "LOGIN", "NAME_")
            sBuilder.AppendFormat("{0},{1},{2},", "PASSWORD", "POSITION_ID", "USE_MAIL")
            sBuilder.AppendFormat("{0},LICENSE) ", "TELEFONO")
            sBuilder.AppendFormat("VALUES ({0},'{1}','{2}',", User.ChiefId, LORVAVEX.EVRERA.Funciones.sqlEscape(User.Code), LORVAVEX.EVRERA.Funciones.sqlEscape(User.Days))
            sBuilder.AppendFormat("'{0}',{1},'{2}',", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Email), User.FinalDay, Format(User.FinalHour, "MM/dd/yyyy hh:mm:ss tt"))
            sBuilder.AppendFormat("{0},'{1}','{2}',", User.InitialDay, Format(User.InitialHour, "MM/dd/yyyy hh:mm:ss tt"), LORVAVEX.EVRERA.Funciones.sqlEscape(User.Initials))
            sBuilder.AppendFormat("{0},'{1}','{2}',", User.Level, LORVAVEX.EVRERA.Funciones.sqlEscape(User.Login), LORVAVEX.EVRERA.Funciones.sqlEscape(User.Name))
            ' The position value is the quoted literal '0' whatever the user's PositionId is.
            sBuilder.AppendFormat("'{0}','{1}',{2},", LORVAVEX.EVRERA.Funciones.sqlEscape(LORVAVEX.EVRERA.Funciones.Codifica_( _
                                  User.Password)), "0", IIf(User.UseMail, 1, 0))
            ' License is escaped and quoted as the final value, matching LICENSE as the last
            ' column.
            sBuilder.AppendFormat("'{0}','{1}')", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Telefono), LORVAVEX.EVRERA.Funciones.sqlEscape(License))

            Return sBuilder.ToString

        Catch ex As Exception
            Dim err = String.Format("Error generating Insert Script:{0}", ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try
    End Function

    ''' <summary>
    ''' Builds a two-statement batch: an UPDATE of the row whose Id matches, then an update of
    ''' audit_list. There is no explicit null check, so a Nothing User fails at the first member
    ''' access and is wrapped like any other error.
    ''' </summary>
    Public Function GetUpdateScript(User As CLS_SuperUserInfo) As String
        Try
            Dim sBuilder As New Text.StringBuilder("UPDATE SEG_SUPER_USERS ")

            ' ChiefId is always set to '0' here, whatever the user object holds.
            sBuilder.AppendFormat("SET {0}='{1}' ,", "ChiefId", "0")
            sBuilder.AppendFormat("{0}='{1}' ,", "CODE", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Code))
            sBuilder.AppendFormat("{0}='{1}' ,", "DAYS", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Days))
            sBuilder.AppendFormat("{0}='{1}' ,", "EMAIL", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Email))
            sBuilder.AppendFormat("{0}={1} ,", "FINAL_DAY", User.FinalDay)
            sBuilder.AppendFormat("{0}='{1}' ,", "FINAL_HOUR", Format(User.FinalHour, "MM/dd/yyyy hh:mm:ss tt"))
            sBuilder.AppendFormat("{0}={1} ,", "INITIAL_DAY", User.InitialDay)
            sBuilder.AppendFormat("{0}='{1}' ,", "INITIAL_HOUR", Format(User.InitialHour, "MM/dd/yyyy hh:mm:ss tt"))
            sBuilder.AppendFormat("{0}='{1}' ,", "INITIALS", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Initials))
            sBuilder.AppendFormat("{0}={1} ,", "LEVEL1", User.Level)
            sBuilder.AppendFormat("{0}='{1}' ,", "LOGIN", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Login))
            sBuilder.AppendFormat("{0}='{1}' ,", "NAME_", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Name))
            ' The password is stored through Codifica_, the same as on insert.
            sBuilder.AppendFormat("{0}='{1}' ,", "PASSWORD", LORVAVEX.EVRERA.Funciones.sqlEscape(LORVAVEX.EVRERA.Funciones.Codifica_( _
                                  User.Password)))
            ' POSITION_ID is always reset to 0.
            sBuilder.AppendFormat("{0}={1} ,", "POSITION_ID", "0")
            sBuilder.AppendFormat("{0}={1} ,", "USE_MAIL", IIf(User.UseMail, 1, 0))
            ' Every SET pair ends with " ," so the SerialNumber assignment that follows must come
            ' last, with no trailing comma.
            sBuilder.AppendFormat("{0}='{1}' ,", "TELEFONO", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Telefono))

            ' LicenseSerial is written unquoted. If CONFIG_CORP is Nothing this line throws, and
            ' the error is wrapped.
            sBuilder.AppendFormat("     SerialNumber={0} ", LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.LicenseSerial)
            sBuilder.Append(" ")
            sBuilder.AppendFormat("WHERE {0}={1}", "Id", User.Id)
            ' The line break separates the second statement, and Update runs both statements as
            ' one command.
            sBuilder.Append(vbCrLf)

            ' For rows with the same SerialNumber, sets audit_list.USER_PWD to the escaped
            ' Initials value.
            sBuilder.Append(String.Format(" update audit_list set USER_PWD='{0}' where SerialNumber={1} ", LORVAVEX.EVRERA.Funciones.sqlEscape(User.Initials), LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.LicenseSerial))

            Return sBuilder.ToString
        Catch ex As Exception
            Dim err = String.Format("Error generating Update Script:{0}", ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try

    End Function

    ''' <summary>
    ''' Appends "; SELECT SCOPE_IDENTITY();" so the same batch returns the identity the INSERT just
    ''' produced. ExecuteScalar yields that value and CInt converts it to the new row's Id.
    ''' </summary>
    Public Function Insert(User As CLS_SuperUserInfo) As Integer
        Try
            ' Checked here so the error reads as an insert failure rather than a script-generation
            ' failure.
            If User Is Nothing Then
                Throw New Exception("Error to Insert object to database cant be null")
            End If


            Dim InsertedId = CInt(DataAccess.SqlHelper.ExecuteScalar(String.Format("{0}; SELECT SCOPE_IDENTITY();", GetInsertScript(User)), ConnectionString))
            Return InsertedId
        Catch ex As Exception
            Dim err = String.Format("Error to insert object to database:{0}", ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try

    End Function

    ''' <summary>
    ''' Same flow as Insert(User), but it uses the licence-bearing script.
    ''' </summary>
    Public Function Insert(User As CLS_SuperUserInfo, License As String) As Integer
        Try
            If User Is Nothing Then
                Throw New Exception("Error to Insert object to database cant be null")
            End If


            Dim InsertedId = CInt(DataAccess.SqlHelper.ExecuteScalar(String.Format("{0}; SELECT SCOPE_IDENTITY();", GetInsertScript(User, License)), ConnectionString))
            Return InsertedId
        Catch ex As Exception
            Dim err = String.Format("Error to insert object to database:{0}", ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try

    End Function

    ''' <summary>
    ''' Returns CInt of the scalar result of the UPDATE batch. Neither statement selects anything,
    ''' so the value is not read from the updated row.
    ''' </summary>
    Public Function Update(User As CLS_SuperUserInfo) As Integer
        Try
            If User Is Nothing Then
                Throw New Exception("Error to update object to database cant be null")
            End If

            ' String.Format with "{0}" passes the script through unchanged.
            Dim updatedId = CInt(DataAccess.SqlHelper.ExecuteScalar(String.Format("{0}", GetUpdateScript(User)), ConnectionString))
            Return updatedId
        Catch ex As Exception
            Dim err = String.Format("Error to update object to database:{0}", ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try

    End Function

    ''' <summary>
    ''' Query by example. Every field of User that differs from a freshly constructed
    ''' CLS_SuperUserInfo becomes an AND condition. A field equal to its default is treated as
    ''' unset, so you can't filter on a default value. Returns Nothing, not an empty list, when no
    ''' rows match.
    ''' </summary>
    Public Function FindBy(User As CLS_SuperUserInfo) As List(Of CLS_SuperUserInfo)

        Try
            ' Stays Nothing unless at least one row is found. If no row matches, execution reaches
            ' End Function and returns this Nothing.
            Dim list As List(Of CLS_SuperUserInfo) = Nothing
            If User Is Nothing Then
                Throw New Exception("Error cant realize a search with a null object")
            End If

            ' Its property values act as the "not set" markers that the comparisons below test
            ' against.
            Dim userFilter As New CLS_SuperUserInfo
            Dim sBuilder As New System.Text.StringBuilder

            With User
                ' An empty Then branch means the field matches its default and is skipped. The
                ' Else branch adds a condition.
                If .ChiefId = userFilter.ChiefId Then
                Else
                    ' " AND " is added only when a condition already exists, so the first
                    ' condition has no leading AND. ChiefId 5 with Code "ab" gives "ChiefId=5  AND
                    ' CODE='ab' ".
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}={1} ", "ChiefId", .ChiefId))
                End If

                ' Text fields are compared trimmed and upper-cased, so a value differing from the
                ' default only by case or surrounding spaces counts as unset. The condition itself
                ' uses the untrimmed value, and a Nothing Code would throw here.
                If .Code.ToString.Trim.ToUpper = userFilter.Code.Trim.ToUpper() Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}='{1}' ", "CODE", LORVAVEX.EVRERA.Funciones.sqlEscape(.Code)))
                End If
                If .Days.ToString.Trim.ToUpper() = userFilter.Days.Trim.ToUpper Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}='{1}' ", "DAYS", LORVAVEX.EVRERA.Funciones.sqlEscape(.Days)))
                End If
                ' Same test as the others, written with <> instead of an empty Then branch.
                If .Email.ToString.Trim.ToUpper <> userFilter.Email.Trim.ToUpper Then
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}='{1}' ", "EMAIL", LORVAVEX.EVRERA.Funciones.sqlEscape(.Email)))
                End If

                If .FinalDay = userFilter.FinalDay Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}={1} ", "FINAL_DAY", .FinalDay))
                End If
                ' Id takes part in the filter, so setting only Id gives a lookup by key.
                If .Id = userFilter.Id Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}={1} ", "Id", .Id))
                End If
                If .InitialDay = userFilter.InitialDay Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}={1} ", "INITIAL_DAY", .InitialDay))
                End If

                If .Initials.Trim.ToUpper = userFilter.Initials.Trim.ToUpper Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}='{1}' ", "INITIALS", LORVAVEX.EVRERA.Funciones.sqlEscape(.Initials)))
                End If
                If .Level = userFilter.Level Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}={1} ", "LEVEL1", .Level))
                End If
                If .Login.Trim.ToUpper() = userFilter.Login.Trim.ToUpper Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}='{1}' ", "LOGIN", LORVAVEX.EVRERA.Funciones.sqlEscape(.Login)))
                End If

                If .Name.Trim.ToUpper = userFilter.Name.Trim.ToUpper Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}='{1}' ", "NAME_", LORVAVEX.EVRERA.Funciones.sqlEscape(.Name)))
                End If
                ' The comparison uses the plain password, but the condition uses the Codifica_
                ' output, because that is how inserts and updates store it.
                If .Password.Trim.ToUpper() = userFilter.Password.Trim.ToUpper() Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    sBuilder.Append(String.Format("{0}='{1}' ", "PASSWORD", LORVAVEX.EVRERA.Funciones.sqlEscape(LORVAVEX.EVRERA.Funciones.Codifica_( _
                                                  .Password))))
                End If

                If .PositionId = userFilter.PositionId Then
                Else
                    If sBuilder.ToString.Trim <> String.Empty Then
                        sBuilder.Append(" AND ")
                    End If
                    ' The filter uses the POSITION_OF_EMPLOYEE column, the same name
                    ' GetEntityObject reads.
                    sBuilder.Append(String.Format("{0}={1} ", "POSITION_OF_EMPLOYEE", .PositionId))
                End If
            End With

            Dim dt As DataTable = Nothing

            ' WHERE is added only when at least one condition was built. An all-default filter
            ' selects every row of CONSFT_ENGINE.SUPER_USERS.
            dt = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from CONSFT_ENGINE.SUPER_USERS{0}", If(sBuilder.Length > 0, " where " & sBuilder.ToString, String.Empty)), ConnectionString)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                list = New List(Of CLS_SuperUserInfo)
                ' Rows are mapped one at a time, so a failure while mapping any row aborts the
                ' whole search.
                For Each dr As DataRow In dt.Rows
                    list.Add(GetEntityObject(dr))
                Next
                Return list
            End If

        Catch ex As Exception
            Dim err = String.Format("Error to search object :{0}", ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try


    End Function

    ''' <summary>
    ''' Maps a single result row to a CLS_SuperUserInfo, reading columns by name. A column missing
    ''' from the row throws and is wrapped. Numeric and date columns keep the entity's defaults when
    ''' they hold DBNull.
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow) As CLS_SuperUserInfo
        Try
            If Row Is Nothing Then
                Throw New Exception("data row as base to create entity object cant be null")
            End If

            Dim SuperUser As New CLS_SuperUserInfo
            With SuperUser
                If Not IsDBNull(Row("ChiefId")) Then .ChiefId = CInt(Row("ChiefId"))
                ' Text columns go through ToString.Trim, so a DBNull becomes an empty string
                ' rather than failing.
                .Code = Row("CODE").ToString.Trim
                .Days = Row("DAYS").ToString.Trim
                .Email = Row("EMAIL").ToString.Trim

                ' FINAL_DAY and INITIAL_DAY are narrowed with CShort, so the stored value must fit
                ' in a Short.
                If Not IsDBNull(Row("FINAL_DAY")) Then .FinalDay = CShort(Row("FINAL_DAY"))
                ' A date column is copied only if it is neither DBNull nor something IsDate
                ' accepts as false. Otherwise FinalHour keeps its default.
                If Not IsDBNull(Row("FINAL_HOUR")) AndAlso IsDate(Row("FINAL_HOUR")) Then .FinalHour = CDate(Row("FINAL_HOUR"))
                If Not IsDBNull(Row("Id")) Then .Id = CInt(Row("Id"))
                If Not IsDBNull(Row("INITIAL_DAY")) Then .InitialDay = CShort(Row("INITIAL_DAY"))
                If Not IsDBNull(Row("INITIAL_HOUR")) AndAlso IsDate(Row("INITIAL_HOUR")) Then .InitialHour = CDate(Row("INITIAL_HOUR"))
                .Initials = Row("INITIALS").ToString.Trim

                If Not IsDBNull(Row("LEVEL1")) Then .Level = CInt(Row("LEVEL1"))
                .Login = Row("LOGIN").ToString.Trim
                .Name = Row("NAME_").ToString.Trim

                ' Stored passwords pass through Decodifica_, while every write in this class
                ' passes them through Codifica_.
                .Password = LORVAVEX.EVRERA.Funciones.Decodifica_(Row("PASSWORD").ToString.Trim())

                ' Unlike the other text columns, TELEFONO keeps the entity's default when it is
                ' DBNull instead of becoming an empty string.
                If Not IsDBNull(Row("TELEFONO")) Then .Telefono = Row("TELEFONO").ToString.Trim

                If Not IsDBNull(Row("POSITION_OF_EMPLOYEE")) Then .PositionId = CInt(Row("POSITION_OF_EMPLOYEE"))
                ' Only a stored value equal to 1 sets UseMail. Any other value, or DBNull, leaves
                ' the default in place.
                If Not IsDBNull(Row("USE_MAIL")) AndAlso Row("USE_MAIL") = 1 Then .UseMail = True

            End With

            Return SuperUser
        Catch ex As Exception

            Dim err = String.Format("Error to create entity object from datarow:{0}", ex.Message)
            Console.WriteLine(err)
            Throw New Exception(err)
        End Try

    End Function

#End Region


End Class
End Namespace
