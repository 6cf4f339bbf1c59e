Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Data
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess


Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_ProceduresDbDAL

        ''' <summary>
        ''' Book name kept as a public constant; the constructor and the query methods resolve their
        ''' table through CLS_ProceduresDbInfo.BookName rather than through this value.
        ''' </summary>
        Public Const BookName As String = "ProceduresDb"

        ''' <summary>
        ''' Prefix joined to the trimmed, upper-cased Name to form the database procedure name in
        ''' UpdateBaseStoredProcedure; for example, a Name of " getData " becomes usp_GETDATA.
        ''' </summary>
        Public Const SPBaseName As String = "usp_"

        ''' <summary>
        ''' Passed to every SqlHelper call; the constructor fills it only when the global
        ''' configuration exists and holds a non-empty system connection string, otherwise it stays
        ''' Nothing until a caller sets it.
        ''' </summary>
        Public Property ConnectionString As String

        ''' <summary>
        ''' Physical table name resolved once per instance in the constructor; each query method
        ''' checks it for empty before building SQL, and GetEntityObjectsByName overwrites it for
        ''' the rest of the instance's life.
        ''' </summary>
        Dim HeaderTableName As String

        Public Sub New()
            ' The table name is resolved even when no configuration is present, so HeaderTableName
            ' can be set while ConnectionString is still Nothing.
            HeaderTableName = GetHeaderTableName(CLS_ProceduresDbInfo.BookName)
            If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If

        End Sub

        ''' <summary>
        ''' Maps one DataRow to an entity and returns Nothing for a Nothing row. A column holding
        ''' DBNull leaves the matching property at its default, so a row with a null
        ''' ConfirmationMenssage still yields an object. A column that is missing from the row's
        ''' table makes the indexer throw, and that error is rethrown by the catch below.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Row As DataRow) As CLS_ProceduresDbInfo
            Dim ProceduresInfo As CLS_ProceduresDbInfo = Nothing

            Try

                ' Tratamiento del "unboxing" (conversión de tipos de datos provenientes de un DataRow) 
                If Row Is Nothing = False Then
                    ProceduresInfo = New CLS_ProceduresDbInfo

                    With ProceduresInfo

                        If Not IsDBNull(Row("ProcedureDbCode")) Then
                            .Code = Row("ProcedureDbCode")
                        End If
                        If Not IsDBNull(Row("Description")) Then
                            .Description = Row("Description")
                        End If
                        If Not IsDBNull(Row("ProcedureDbId")) Then
                            .Id = Row("ProcedureDbId")
                        End If
                        If Not IsDBNull(Row("Name")) Then
                            .Name = Row("Name")
                        End If
                        If Not IsDBNull(Row("StoredProcedure")) Then
                            .StoredProcedure = Row("StoredProcedure")
                        End If
                        If Not IsDBNull(Row("InteractiveMode")) Then
                            .InteractiveMode = Row("InteractiveMode")
                        End If
                        If Not IsDBNull(Row("ConfirmationMenssage")) Then
                            .ConfirmationMenssage = Row("ConfirmationMenssage")
                        End If

                    End With
                End If

            Catch exp As Exception
                ' Every catch in this class that builds errMsg writes it to the console and throws
                ' a plain Exception carrying only the prefixed message, so the original type and
                ' stack trace are lost. Nested calls stack the prefix: a failure inside
                ' GetEntityObjects(Row) reached through GetEntityObjects(Id) surfaces as "Error:
                ' Error: ...".
                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try

            Return ProceduresInfo

        End Function

        ''' <summary>
        ''' Obtiene el objeto de mantenimiento Procedures de la base de datos por su id
        ''' </summary>
        Public Function GetEntityObjects(Id As Integer) As CLS_ProceduresDbInfo
            Dim dt As DataTable
            Dim info As CLS_ProceduresDbInfo = Nothing
            Try

                ' An Id of zero or below skips the query entirely, and Nothing is returned without
                ' any error.
                If Id > 0 Then


                    If Not String.IsNullOrEmpty(HeaderTableName) Then

                        ' The integer Id is formatted straight into the SQL text together with the
                        ' table name; only the first returned row is mapped.
                        dt = SqlHelper.ExecuteDatatable(String.Format(SQL_SELECT_BY_ID, HeaderTableName, Id), ConnectionString)

                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                            ' Reuses the row-mapping overload, so the DBNull handling is the same
                            ' as for the list methods.
                            info = GetEntityObjects(dt.Rows(0))

                        End If
                    Else
                        Throw New Exception(String.Format(TABLENAME_ERROR, HeaderTableName))
                    End If

                End If

            Catch exp As Exception
                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try

            Return info
        End Function


        ''' <summary>
        ''' Obtiene el objeto de mantenimiento Procedures de la base de datos por su Code
        ''' </summary>
        Public Function GetEntityObjects(Code As String) As CLS_ProceduresDbInfo
            Dim dt As DataTable
            Dim info As CLS_ProceduresDbInfo = Nothing
            Try

                If Not String.IsNullOrEmpty(HeaderTableName) Then

                    ' The code value goes through Funciones.sqlEscape before it is placed in the
                    ' SQL text, and it is compared against the ProcedureDbCode column; when
                    ' several rows match, only the first is returned.
                    dt = SqlHelper.ExecuteDatatable(String.Format(SQL_SELECT_BY_Code, HeaderTableName, "ProcedureDbCode", Funciones.sqlEscape(Code)), ConnectionString)

                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                        info = GetEntityObjects(dt.Rows(0))

                    End If
                Else
                    Throw New Exception(String.Format(TABLENAME_ERROR, HeaderTableName))
                End If
            Catch exp As Exception
                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try

            Return info
        End Function

        ''' <summary>
        ''' Obtiene una lista de objetos de mantenimiento Procedures de la base de datos por su Code
        ''' </summary>
        Public Function GetEntityLists(Code As String) As List(Of CLS_ProceduresDbInfo)
            Dim dt As DataTable
            Dim list As New List(Of CLS_ProceduresDbInfo)

            Try
                If Not String.IsNullOrEmpty(HeaderTableName) Then

                    ' Uses the list form of the code query and maps every returned row in result
                    ' order; no rows gives an empty list.
                    dt = SqlHelper.ExecuteDatatable(String.Format(SQL_SELECT_BY_LIST_Code, HeaderTableName, "ProcedureDbCode", Funciones.sqlEscape(Code)), ConnectionString)

                    For Each dr As DataRow In dt.Rows

                        list.Add(GetEntityObjects(dr))

                    Next

                Else
                    Throw New Exception(String.Format(TABLENAME_ERROR, HeaderTableName))
                End If
            Catch exp As Exception
                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try

            Return list
        End Function

        ''' <summary>
        ''' Obtiene una lista de objetos de mantenimiento Procedures de la base de datos
        ''' </summary>
        Public Function GetEntityObjects() As List(Of CLS_ProceduresDbInfo)
            ' The list is created up front, so an empty or missing result returns an empty list,
            ' never Nothing.
            Dim list As New List(Of CLS_ProceduresDbInfo)
            Dim dt As DataTable
            Try

                If Not String.IsNullOrEmpty(HeaderTableName) Then

                    dt = SqlHelper.ExecuteDatatable(String.Format(SQL_SELECT_ALL, HeaderTableName), ConnectionString)

                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                        For Each dr As DataRow In dt.Rows

                            list.Add(GetEntityObjects(dr))

                        Next

                    End If
                Else
                    ' This message is formatted with the book name rather than with the empty
                    ' table name.
                    Throw New Exception(String.Format(TABLENAME_ERROR, CLS_ProceduresDbInfo.BookName))
                End If
            Catch exp As Exception
                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try

            Return list
        End Function

        ''' <summary>
        ''' Permite insertar una nueva fila en la tabla relacionada con el objeto en la base de datos
        ''' </summary>
        Public Function Insert(ProceduresDbInfo As CLS_ProceduresDbInfo) As Integer
            ' Validation runs before any field is collected. IsValidForInsert throws instead of
            ' returning False, so a failed check ends in the catch. A Nothing argument skips
            ' everything, and the function returns the Integer default of 0.
            Try
                ' Proceder a crear la fila siempre y cuando los datos esten completos y validados
                If Not ProceduresDbInfo Is Nothing AndAlso IsValidForInsert(ProceduresDbInfo) Then

                    Dim o As New List(Of CLS_FieldValues)

                    With ProceduresDbInfo
                        ' ProcedureDbId is left out of the field list, so only data columns reach
                        ' InsertinBook, and its result is returned as is.
                        o.Add(New CLS_FieldValues("ProcedureDbCode", .Code, ModEnums.FieldType.Texto))
                        o.Add(New CLS_FieldValues("Description", .Description, ModEnums.FieldType.Texto))
                        o.Add(New CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))
                        o.Add(New CLS_FieldValues("StoredProcedure", .StoredProcedure, ModEnums.FieldType.Texto))
                        ' The Boolean flag is sent as a number: True gives 1 and False gives 0,
                        ' matching the BIT column added by UpdateTableShema.
                        o.Add(New CLS_FieldValues("InteractiveMode", IIf(.InteractiveMode = True, 1, 0), ModEnums.FieldType.Numero))
                        o.Add(New CLS_FieldValues("ConfirmationMenssage", .ConfirmationMenssage, ModEnums.FieldType.Texto))
                    End With

                    Return InsertinBook(CLS_ProceduresDbInfo.BookName, o, Nothing)

                End If

            Catch exp As Exception
                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try

        End Function

        ''' <summary>
        ''' Permite actualizar una fila en la tabla relacionada con el objeto en la base de datos
        ''' </summary>
        Public Function Update(ProceduresDbInfo As CLS_ProceduresDbInfo) As Integer
            Try
                ' Sends the same fields as Insert plus ProcedureDbId, and passes Id again as the
                ' row key. No validation runs here, so the name uniqueness check from
                ' IsValidForInsert is not applied. A Nothing argument returns 0.
                If Not ProceduresDbInfo Is Nothing Then

                    Dim o As New List(Of CLS_FieldValues)
                    With ProceduresDbInfo
                        o.Add(New CLS_FieldValues("ProcedureDbId", .Id, ModEnums.FieldType.Numero))
                        o.Add(New CLS_FieldValues("ProcedureDbCode", .Code, ModEnums.FieldType.Texto))
                        o.Add(New CLS_FieldValues("Description", .Description, ModEnums.FieldType.Texto))
                        o.Add(New CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))
                        o.Add(New CLS_FieldValues("StoredProcedure", .StoredProcedure, ModEnums.FieldType.Texto))
                        o.Add(New CLS_FieldValues("InteractiveMode", IIf(.InteractiveMode = True, 1, 0), ModEnums.FieldType.Numero))
                        o.Add(New CLS_FieldValues("ConfirmationMenssage", .ConfirmationMenssage, ModEnums.FieldType.Texto))

                    End With

                    Return UpdateinBook(CLS_ProceduresDbInfo.BookName, o, Nothing, ProceduresDbInfo.Id)

                End If

            Catch exp As Exception

                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try

        End Function

        ''' <summary>
        ''' Eliminia un objeto en la base de datos
        ''' </summary>
        Public Function Delete(Id As Integer) As Integer
            Try

                If Not String.IsNullOrEmpty(HeaderTableName) Then

                    ' The result is the first column of the first row produced by the formatted
                    ' delete statement, cast to Integer; the Id is formatted into the SQL as a
                    ' number.
                    Return CType(SqlHelper.ExecuteScalar(String.Format(SQL_DELETE, HeaderTableName, Id), ConnectionString), Integer)

                Else
                    Throw New Exception(String.Format(TABLENAME_ERROR, CLS_ProceduresDbInfo.BookName))
                End If

            Catch exp As Exception
                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try
        End Function

        ''' <summary>
        ''' Returns Nothing, without an error, when the table name is empty. Unlike the other
        ''' methods, it rethrows with the bare message and writes nothing to the console.
        ''' </summary>
        Public Function GetSimpleTableHelp() As DataTable
            Dim dt As DataTable = Nothing
            Try

                If Not String.IsNullOrEmpty(HeaderTableName) Then

                    dt = SqlHelper.ExecuteDatatable(String.Format(SQL_SIMPLE_SELECT_ALL, HeaderTableName), ConnectionString)

                End If

            Catch exp As Exception
                Throw New Exception(exp.Message)
            End Try

            Return dt

        End Function
        ''' <summary>
        ''' Permite verificar si los datos del objeto estan debidamente cargados para realizar un insert.
        ''' </summary>
        Public Function IsValidForInsert(ProceduresInfo As CLS_ProceduresDbInfo) As Boolean

            ' Returns True or throws; it never returns False. A Nothing Name makes Trim throw, and
            ' a blank or whitespace Name fails the first check.
            With ProceduresInfo
                If .Name.Trim = String.Empty Then
                    Throw New Exception("ProceduresDbDAL>IsValidForInsert->La clave de Procedures no esta debidamente cargada.")

                ElseIf CInt(SqlHelper.ExecuteScalar(String.Format(SQL_VERIFICA_EXISTENCIA, Funciones.sqlEscape(.Name), HeaderTableName), ConnectionString)) = 1 Then
                    Throw New Exception("ProceduresDbDAL>IsValidForInsert->La clave de Procedures ya se encuentra registrada.")

                End If
            End With


            Return True

        End Function

        ''' <summary>
        ''' Builds a CREATE or ALTER PROCEDURE script from the parameter rows stored for this
        ''' procedure, the procedure Name and its StoredProcedure body, then runs it. The order
        ''' matters: parameters are collected first, existence is checked next to pick the verb, and
        ''' the script is assembled and executed last.
        ''' </summary>
        Public Function UpdateBaseStoredProcedure(ProcedureInfo As CLS_ProceduresDbInfo) As Boolean
            Dim sql As StringBuilder
            Dim tran As SqlTransaction
            Dim procName As String
            Dim ret As Integer
            Dim dt As DataTable
            Dim values As StringBuilder
            Dim HeaderParamTableName As String

            HeaderParamTableName = GetHeaderTableName(CLS_ProceduresParamsInfo.BookName)

            ' Parameter rows come from the table of the params book and are filtered by this
            ' procedure's Id.
            dt = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM " + HeaderParamTableName + " WHERE ProcedureDbId={0}", ProcedureInfo.Id), ConnectionString)
            values = New StringBuilder()

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                For Each dr As DataRow In dt.Rows

                    ' Rows with a blank IoDirection are skipped. Directions that match none of the
                    ' four cases also fall through the Select and add nothing.
                    If dr("IoDirection").ToString.Trim = String.Empty Then Continue For

                    Dim IoDirection As String = dr("IoDirection").ToString.Trim.ToUpper
                    Select Case IoDirection
                        Case CLS_ProceduresParamsInfo.DIRECTIONINPUT
                            ' A comma is added only when something has already been appended.
                            ' Input and multi-value parameters render as @Name, so rows A (input)
                            ' then B (output) produce "@A,@B=B OUT".
                            values.AppendFormat("{0}@{1}", IIf(values.ToString.Trim <> String.Empty, ",", String.Empty), dr("Name").ToString.Trim, IIf(String.Compare(dr("Required").ToString, "True", True) = 0, String.Empty, " = NULL"))
                        Case CLS_ProceduresParamsInfo.DIRECTIONMULTIVALUES
                            values.AppendFormat("{0}@{1}", IIf(values.ToString.Trim <> String.Empty, ",", String.Empty), dr("Name").ToString.Trim, IIf(String.Compare(dr("Required").ToString, "True", True) = 0, String.Empty, " = NULL"))
                        Case CLS_ProceduresParamsInfo.DIRECTIONOUTPUT
                            ' Output and in-out parameters share the same "@Name=Name OUT" form.
                            values.AppendFormat("{0}@{1}={1} OUT", IIf(values.ToString.Trim <> String.Empty, ",", String.Empty), dr("Name").ToString.Trim, IIf(String.Compare(dr("Required").ToString, "True", True) = 0, String.Empty, " = NULL"))
                        Case CLS_ProceduresParamsInfo.DIRECTIONINOUT
                            values.AppendFormat("{0}@{1}={1} OUT", IIf(values.ToString.Trim <> String.Empty, ",", String.Empty), dr("Name").ToString.Trim, IIf(String.Compare(dr("Required").ToString, "True", True) = 0, String.Empty, " = NULL"))
                    End Select

                Next

            End If

            ' OBJECT_ID with type 'P' is NULL when no stored procedure has that name, so ret is 0
            ' for a new procedure and 1 for an existing one. The same usp_ plus upper-cased Name
            ' is used in both branches below.
            ret = SqlHelper.ExecuteScalar("SELECT CASE WHEN OBJECT_ID('" + Funciones.sqlEscape(CLS_ProceduresDbDAL.SPBaseName + ProcedureInfo.Name.Trim.ToUpper) + "','P') IS NULL THEN 0 ELSE 1 END", ConnectionString)
            procName = String.Empty

            If ret = 1 Then
                procName = String.Format("ALTER PROCEDURE {0}{1}", CLS_ProceduresDbDAL.SPBaseName, ProcedureInfo.Name.Trim.ToUpper)
            Else
                procName = String.Format("CREATE PROCEDURE {0}{1}", CLS_ProceduresDbDAL.SPBaseName, ProcedureInfo.Name.Trim.ToUpper)
            End If
            '********************************************************************
            '''' Create/Alter Procedure
            '********************************************************************
            sql = New StringBuilder("/**************************************************************" + vbCrLf)
            ' The script opens with a comment block stamped with the current local time from Now.
            sql.AppendLine()
            sql.AppendLine(String.Format("Insert Update Procedure Script         " + vbCrLf +
                           "Generated at  : {0}", Now))
            sql.AppendLine("**************************************************************/")
            sql.AppendLine()
            sql.AppendLine(procName)
            ' With no parameters, the parameter line is omitted and the procedure name is followed
            ' directly by AS.
            If values.ToString.Trim <> String.Empty Then sql.AppendLine(values.ToString)
            sql.AppendLine("AS")
            sql.AppendLine("set nocount on")
            ' The StoredProcedure text is appended as is after set nocount on, so it forms the
            ' whole body of the procedure.
            sql.Append(ProcedureInfo.StoredProcedure)
            sql.AppendLine()
            sql.AppendLine()

            ' When SqlHelper.PRILAZAConnections is Nothing, the script runs on its own connection
            ' inside a ReadCommitted transaction; otherwise it goes through
            ' SqlHelper.ExecuteNonQuery with no local transaction.
            If SqlHelper.PRILAZAConnections Is Nothing Then

                Using conn As New SqlConnection(ConnectionString)
                    conn.Open()

                    'Start th transaction for first sql 
                    tran = conn.BeginTransaction(IsolationLevel.ReadCommitted)
                    ' ret still holds 0 or 1 from the existence check, so a successful run
                    ' commits. The catch sets ret to -1, so the Finally rolls back before the
                    ' exception propagates.
                    Try
                        'Create the command object
                        Using cmd As New SqlCommand(sql.ToString(), conn, tran)
                            cmd.ExecuteNonQuery()
                        End Using
                    Catch
                        ret = -1
                        Throw
                    Finally
                        If ret >= 0 Then
                            tran.Commit()
                        Else
                            tran.Rollback()
                        End If
                        If Not conn Is Nothing Then conn.Close()
                    End Try
                End Using
            Else
                SqlHelper.ExecuteNonQuery(sql.ToString, ConnectionString)
            End If

            ' Reaching this point means the script ran, so failures surface only as exceptions and
            ' never as False.
            Return True
        End Function

        ''' <summary>
        ''' Shared and side-effect free: it returns the ALTER TABLE text that adds the
        ''' InteractiveMode and ConfirmationMenssage columns without executing it. It returns
        ''' Nothing when the table name is empty or any error occurs, because the catch swallows
        ''' everything.
        ''' </summary>
        Public Shared Function UpdateTableShema() As String

            Try


                Dim sql = New StringBuilder
                Dim HeaderTableName As String = GetHeaderTableName(CLS_ProceduresDbInfo.BookName)

                If Not String.IsNullOrEmpty(HeaderTableName) Then

                    With sql

                        .AppendLine(String.Format("ALTER TABLE {0} ADD [InteractiveMode] BIT NULL", HeaderTableName))
                        .AppendLine(String.Format("ALTER TABLE {0} ADD [ConfirmationMenssage] NVARCHAR(600) NULL", HeaderTableName))


                    End With

                    Return sql.ToString
                End If


            Catch
            End Try

            Return Nothing

        End Function

        ''' <summary>
        ''' Looks up by the Name column, not by ProcedureDbCode, despite the parameter name. Before
        ''' querying, it re-resolves the table through a CLS_MAESTRA that uses this instance's
        ''' connection string, and stores the result in HeaderTableName for later calls.
        ''' </summary>
        Public Function GetEntityObjectsByName(Code As String) As CLS_ProceduresDbInfo
            Dim dt As DataTable
            Dim info As CLS_ProceduresDbInfo = Nothing
            Try

                If Not String.IsNullOrEmpty(HeaderTableName) Then

                    Dim inibs As New DataLayer.CLS_MAESTRA
                    inibs.ConnectionString = Me.ConnectionString

                    HeaderTableName = inibs.GetHeaderTableName(CLS_ProceduresDbInfo.BookName)


                    ' Reuses the code query format with "Name" as the column argument; the value
                    ' is escaped, and only the first matching row is mapped.
                    dt = SqlHelper.ExecuteDatatable(String.Format(SQL_SELECT_BY_Code, HeaderTableName, "Name", Funciones.sqlEscape(Code)), ConnectionString)

                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                        info = GetEntityObjects(dt.Rows(0))

                    End If
                Else
                    Throw New Exception(String.Format(TABLENAME_ERROR, HeaderTableName))
                End If
            Catch exp As Exception
                Dim errMsg As String = String.Format("Error: {0}", exp.Message)
                Console.WriteLine(errMsg)
                Throw New Exception(errMsg)
            End Try

            Return info
        End Function

    End Class
End Namespace
