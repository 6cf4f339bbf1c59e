' Reads and writes the records of the "iDBConnection" book, each describing a database connection
' (server, database, user, password, type) tied to a program name and a section name. Reads
' resolve the book's physical table name through a header-table lookup, query it with SQL built as
' text, and turn each row into a CLS_DatabaseConnectionInfo through the DataRow overload of
' GetEntityObject, which every reader shares. Writes go through Functions.InsertinBook and
' UpdateinBook as lists of field/value pairs. Save chooses insert, update or deactivation from the
' sign of the entity's Id, and deactivated rows carry a negative Id that FindBy filters out. The
' shared readers use the global system connection string, while the program/section lookup and
' Save's deactivation step use this object's ConnectionString, which the constructor seeds from
' that same global setting when it is present.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess


Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_DatabaseConnection

    ''' <summary>
    ''' Book name; Save passes it to UpdateinBook, while the other members spell out the same
    ''' "iDBConnection" literal.
    ''' </summary>
    Public Const BookName As String = "iDBConnection"
    Public Property ConnectionString As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field that Save reads directly, so it always holds the same value as
    ''' ConnectionString.
    ''' </summary>
    Private m_ConnectionString As String

    Public Sub New()
        ' If the global configuration is missing or its system connection string is empty, the
        ' field stays Nothing until a caller sets ConnectionString.
        If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            m_ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub


    ''' <summary>
    ''' Looks up one entry by Id against the global system connection string. For Id 12 the query is
    ''' Select * from &lt;table&gt; where Id='12', and only the first row returned is mapped. The
    ''' result is Nothing when the header table name is blank or no row matches.
    ''' </summary>
    Public Shared Function GetEntityObject(Id As Long) As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo
        Dim EO As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo = Nothing

        Try
            Dim HeaderTable As String
            Dim dt As DataTable

            ' Nombre de la Tabla, la cual esta en los inilines
            HeaderTable = New CLS_MAESTRA().GetHeaderTableName("iDBConnection")

            If HeaderTable IsNot Nothing Then
                If HeaderTable.Trim <> String.Empty Then


                    dt = MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("Select * from {0} where {1}='{2}'", HeaderTable, "Id", Id), [GLOBAL].CONFIG.SystemConnectionString)


                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then EO = GetEntityObject(dt.Rows(0))
                    End If

                End If
            End If

        Catch ex As Exception
            ' Logs the message to the console and rethrows the same exception object; Throw ex
            ' restarts its stack trace at this line.
            Console.WriteLine(String.Format("{0}", ex.Message))
            Throw ex
        End Try

        Return EO
    End Function

    ''' <summary>
    ''' Runs entirely against this object's ConnectionString: both the header table lookup and the
    ''' query use it. Both values pass through sqlEscape before being quoted. Rows are ordered by Id
    ''' and only the first is mapped, so when several rows match, the lowest Id wins.
    ''' </summary>
    Public Function GetEntityObject(ProgramName As String, SectionName As String) As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo
        Dim EO As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo = Nothing

        Try
            Dim HeaderTable As String
            Dim MasterConnString As String
            Dim dt As DataTable

            ' Nombre de la Tabla, la cual esta en los inilines
            HeaderTable = (New CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName("iDBConnection")

            MasterConnString = ConnectionString

            If HeaderTable IsNot Nothing Then
                If HeaderTable.Trim <> String.Empty Then

                    Dim sb As New System.Text.StringBuilder
                    sb.AppendLine(String.Format("Select * from {0}", HeaderTable))
                    sb.AppendLine(String.Format("where {0}='{1}'", "ProgramName", LORVAVEX.EVRERA.Funciones.sqlEscape(ProgramName)))
                    sb.AppendLine(String.Format("and {0}='{1}' order by {2}", "ProgramSectionName", LORVAVEX.EVRERA.Funciones.sqlEscape(SectionName), "Id"))

                    dt = MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sb.ToString(), MasterConnString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then EO = GetEntityObject(dt.Rows(0))

                End If
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format("{0}", ex.Message))
            Throw ex
        End Try

        Return EO
    End Function

    ''' <summary>
    ''' Each column named here must exist in the row, or the DataRow indexer throws. Text columns go
    ''' through ToString, so a DBNull value becomes an empty string. Id and DatabaseType are
    ''' assigned only when not DBNull and otherwise keep the entity's defaults.
    ''' </summary>
    Public Shared Function GetEntityObject(Row As DataRow) As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo
        Dim EO As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo

        Try
            EO = New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo

            If Row IsNot Nothing Then
                With EO


                    ' CInt narrows the stored value to Integer, so a value outside Integer's range
                    ' raises an overflow, which is logged and rethrown.
                    If Not IsDBNull(Row("Id")) Then .Id = CInt(Row("Id"))
                    .Database = Row("Database").ToString.Trim

                    If Not IsDBNull(Row("DatabaseType")) Then .DatabaseType = CType(Row("DatabaseType"), MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo.eDatabaseType)
                    .Password = Row("Password").ToString.Trim
                    .ProgramName = Row("ProgramName").ToString.Trim
                    .ProgramSectionName = Row("ProgramSectionName").ToString.Trim
                    .Server = Row("Server").ToString.Trim
                    .UserName = Row("UserName").ToString.Trim

                End With

            Else
                ' A Nothing row is treated as an error rather than an empty result; the callers
                ' above only pass rows taken from a non-empty table.
                Throw New Exception("La fila para asignar no tiene identificado ningun origen de datos")
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format("{0}", ex.Message))
            Throw ex
        End Try

        Return EO
    End Function

    ''' <summary>
    ''' Sends every field except Id. Whatever InsertinBook returns is passed back unchanged, and
    ''' Save stores it as the entity's Id. DatabaseType is converted to text with CStr and flagged
    ''' as a number.
    ''' </summary>
    Public Shared Function Insert(ConnInfo As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo) As Integer
        Dim Result As Integer
        Try
            Dim lstFieldVals As New List(Of CLS_FieldValues)

            With ConnInfo

                lstFieldVals.Add(New CLS_FieldValues("Database", .Database, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("DatabaseType", CStr(.DatabaseType), ModEnums.FieldType.Numero))
                lstFieldVals.Add(New CLS_FieldValues("Password", .Password, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("ProgramName", .ProgramName, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("ProgramSectionName", .ProgramSectionName, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("Server", .Server, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("UserName", .UserName, ModEnums.FieldType.Texto))

            End With

            Result = Functions.InsertinBook("iDBConnection", lstFieldVals, Nothing)

        Catch ex As Exception
            Console.WriteLine(String.Format("{0}", ex.Message))
            Throw ex
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Unlike Insert, a failure is not rethrown: the message goes to the console and -1 is
    ''' returned. The Id travels both as a field value and as the key given to UpdateinBook, which
    ''' is how Save writes a newly inserted row's key into its Id column.
    ''' </summary>
    Public Shared Function Update(ConnInfo As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo) As Long
        Dim Result As Long
        Try
            Dim lstFieldVals As New List(Of CLS_FieldValues)
            With ConnInfo

                lstFieldVals.Add(New CLS_FieldValues("Id", CStr(.Id), ModEnums.FieldType.Numero))
                lstFieldVals.Add(New CLS_FieldValues("Database", .Database, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("DatabaseType", CStr(.DatabaseType), ModEnums.FieldType.Numero))
                lstFieldVals.Add(New CLS_FieldValues("Password", .Password, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("ProgramName", .ProgramName, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("ProgramSectionName", .ProgramSectionName, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("Server", .Server, ModEnums.FieldType.Texto))
                lstFieldVals.Add(New CLS_FieldValues("UserName", .UserName, ModEnums.FieldType.Texto))

                Result = Functions.UpdateinBook("iDBConnection", lstFieldVals, Nothing, .Id)

            End With

        Catch ex As Exception
            Console.WriteLine(String.Format("{0}", ex.Message))
            Result = -1
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' What 005's xEBC730011 and xEBC740011 call: a new entry (Id 0) is inserted, a stored one (Id above 0)
    ''' updated, and one whose Id was negated is deactivated: its row takes the negative Id, which FindBy
    ''' (Id > 0) leaves out. Returns the entry's Id.
    ''' </summary>
    Public Function Save(ConnInfo As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo) As Integer
        ' Example: if Insert returns 15, that becomes ConnInfo.Id, and the following Update writes
        ' 15 into the Id field of row 15.
        If ConnInfo.Id = 0 Then
            ConnInfo.Id = Insert(ConnInfo)
            ' Insert writes no Id, which FindBy and GetEntityObject read: the new row takes its key as its Id.
            Update(ConnInfo)
        ElseIf ConnInfo.Id > 0 Then
            Update(ConnInfo)
        Else
            ' Deactivation example: for Id -7, the row keyed 7 gets its Id field set to -7, and -7
            ' is what Save returns. Only this branch passes the instance's connection string;
            ' Insert and Update are called without one.
            Functions.UpdateinBook(BookName, New List(Of CLS_FieldValues) From {New CLS_FieldValues("Id", CStr(ConnInfo.Id), ModEnums.FieldType.Numero)}, Nothing, -ConnInfo.Id, m_ConnectionString)
        End If
        ' The Update results are not read here, so the returned Id does not show whether a write
        ' succeeded.
        Return ConnInfo.Id
    End Function

    ''' <summary>
    ''' Builds a connection string only for MySQL entries; any other DatabaseType falls through the
    ''' Select Case and returns an empty string. A Nothing entity, and any error from the builder,
    ''' come back as a new Exception whose message carries the "CLODB.GetConnectionString" prefix,
    ''' without the original exception attached.
    ''' </summary>
    Public Shared Function GetConnectionString(ConnInfo As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo) As String
        Dim result As String = String.Empty

        Try
            ' Se Valida que la entidad no venga vacia
            If ConnInfo IsNot Nothing Then
                With ConnInfo
                    ' se selecciona el driver a usar
                    Select Case .DatabaseType
                        Case MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo.eDatabaseType.MySQL
                            result = LORVAVEX.EVRERA.DataAccess.SqlHelper.BuildSQLConnectionString(.Server, .UserName, .Password, .Database)
                    End Select
                End With
            Else
                Throw New Exception("El objeto de conexion no encontrada con los parametros especificados.")
            End If

        Catch ex As Exception
            Dim StrError As String = String.Format("CLODB.GetConnectionString :=>> {0}", ex.Message)
            Console.WriteLine(StrError)
            Throw New Exception(StrError)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Query by example: each property of the argument that differs from a freshly constructed
    ''' entity becomes an equality condition, and the conditions are joined with AND. String
    ''' properties are trimmed and upper-cased only for that comparison with the defaults; the
    ''' condition itself uses the value as given. The result is Nothing, not an empty list, when no
    ''' row matches.
    ''' </summary>
    Public Shared Function FindBy(ConnString As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo) As List(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo)
        Dim Result As List(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo) = Nothing
        Try
            If ConnString IsNot Nothing Then

                Dim HeaderTable As String
                ' Nombre de la Tabla, la cual esta en los inilines
                HeaderTable = Functions.GetHeaderTableName("iDBConnection")

                If Not String.IsNullOrEmpty(HeaderTable) Then

                    Dim Criteria As New System.Text.StringBuilder
                    Dim EOCrit As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo

                    With ConnString
                        If .Database.Trim.ToUpper() <> EOCrit.Database.Trim.ToUpper() Then
                            ' AND is added only after an earlier condition, so the first condition
                            ' has no leading connector; every block below repeats this pattern.
                            If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format("{0} = '{1}'", "Database", LORVAVEX.EVRERA.Funciones.sqlEscape(.Database)))
                        End If
                        If .DatabaseType <> EOCrit.DatabaseType Then
                            If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format("{0} = '{1}'", "DatabaseType", LORVAVEX.EVRERA.Funciones.sqlEscape(CStr(.DatabaseType))))
                        End If
                        ' A negative Id here produces Id = '-7' AND Id > 0, which no row can
                        ' satisfy.
                        If .Id <> EOCrit.Id Then
                            If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format("{0} = '{1}'", "Id", LORVAVEX.EVRERA.Funciones.sqlEscape(CStr(.Id))))
                        End If
                        If .Password.Trim.ToUpper() <> EOCrit.Password.Trim.ToUpper() Then
                            If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format("{0} = '{1}'", "Password", LORVAVEX.EVRERA.Funciones.sqlEscape(.Password)))
                        End If
                        If .ProgramName.Trim.ToUpper() <> EOCrit.ProgramName.Trim.ToUpper() Then
                            If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format("{0} = '{1}'", "ProgramName", LORVAVEX.EVRERA.Funciones.sqlEscape(.ProgramName)))
                        End If
                        If .ProgramSectionName.Trim.ToUpper() <> EOCrit.ProgramSectionName.Trim.ToUpper() Then
                            If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format("{0} = '{1}'", "ProgramSectionName", LORVAVEX.EVRERA.Funciones.sqlEscape(.ProgramSectionName)))
                        End If
                        If .Server.Trim.ToUpper() <> EOCrit.Server.Trim.ToUpper() Then
                            If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format("{0} = '{1}'", "Server", LORVAVEX.EVRERA.Funciones.sqlEscape(.Server)))
                        End If
                        If .UserName.Trim.ToUpper() <> EOCrit.UserName.Trim.ToUpper() Then
                            If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format("{0} = '{1}'", "UserName", LORVAVEX.EVRERA.Funciones.sqlEscape(.UserName)))
                        End If
                    End With

                    ' Id > 0 is always appended. It excludes deactivated rows and also keeps the
                    ' WHERE clause valid when every property equals its default. Example: with
                    ' only ProgramName set to 'Payroll', the clause is WHERE ProgramName =
                    ' 'Payroll' AND Id > 0.
                    If Criteria.ToString.Trim <> String.Empty Then Criteria.Append(" AND ")
                    Criteria.Append(String.Format("{0} > 0", "Id"))
                    Dim dt As DataTable = MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1}", HeaderTable, Criteria.ToString), [GLOBAL].CONFIG.SystemConnectionString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim lstEO As New List(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo)
                        For Each dtRow As DataRow In dt.Rows
                            lstEO.Add(GetEntityObject(dtRow))
                        Next
                        Result = lstEO
                    End If
                Else
                    Throw New Exception(String.Format("El libro para el acceso a datos {0} no se encuentra", "iDBConnection"))
                End If
            Else
                Throw New Exception("El objeto de conexion no encontrada con los parametros especificados.")
            End If

        Catch ex As Exception
            ' Every failure, including the two exceptions thrown above, is rewrapped with the
            ' "CLODB.Insert" prefix, and only its message is kept.
            Dim StrError As String = String.Format("CLODB.Insert :=>> {0}", ex.Message)
            Console.WriteLine(StrError)
            Throw New Exception(StrError)
        End Try

        Return Result
    End Function
End Class
End Namespace
