' Reads and writes rows of the program-parameter book, turning each DataRow into a
' CLS_ProgramParametersInfo and each entity back into a list of field/value pairs. Reads build SQL
' text from the format constants at the bottom, filled with the table name resolved once per
' instance, and run it through SqlHelper with the instance connection string; every lookup passes
' its rows through the DataRow overload of GetEntityObjects. Insert and Update instead hand the
' book name and a CLS_FieldValues list to the shared InsertinBook and UpdateinBook functions. The
' connection string must be set before any read or Delete: the constructor takes it from global
' config when it can, and otherwise the caller assigns ConnectionString first. Every public method
' except GetSimpleTableHelp rethrows failures as a new Exception prefixed "Error: ".
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess


Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA

Namespace eBook.DataLayer.InternalBooks


    Public Class CLS_ProgramParametersDAL

        'Nombre de la tabla que almacena la información
        Public Const BookName As String = "ProgramParameters"

        'BookName real
        Private _strTableName As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("ProgramParameters")

        ''' <summary>
        ''' The connection string is copied only when the global config exists and its
        ''' SystemConnectionString is not empty. Otherwise ConnectionString stays Nothing, and the
        ''' caller must assign it before the SqlHelper-based methods run. The table-name field has
        ''' already been set by its initializer before this body runs.
        ''' </summary>
        Sub New()


            If Not (LORVAVEX.EVRERA.[GLOBAL].CONFIG Is Nothing) Then
                If Not (String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)) Then
                    Me.ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
                End If
            End If

        End Sub

        Private _strConnectionString As String
        ''' <summary>
        ''' The read methods and Delete use this value. Insert and Update never pass it on, so they
        ''' do not depend on it.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return _strConnectionString
            End Get
            Set(ByVal Value As String)
                _strConnectionString = Value
            End Set
        End Property


        ''' <summary>
        ''' Maps one row to an entity. Every column read here must exist in the row's table, because
        ''' indexing a missing column throws and the catch block rewraps the error. A DBNull value
        ''' just leaves that property at the default of a fresh instance. Values come out as Object
        ''' and are converted implicitly to each property's type, so a value that cannot convert
        ''' also fails here. A Nothing row returns Nothing.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Row As DataRow) As CLS_ProgramParametersInfo

            Dim objInfo As CLS_ProgramParametersInfo = Nothing

            Try

                If Not (Row Is Nothing) Then

                    objInfo = New CLS_ProgramParametersInfo()

                    With objInfo

                        If Not IsDBNull(Row("Comparator")) Then
                            .Comparator = Row("Comparator")
                        End If

                        If Not IsDBNull(Row("Description")) Then
                            .Description = Row("Description")
                        End If

                        If Not IsDBNull(Row("Id")) Then
                            .Id = Row("Id")
                        End If

                        If Not IsDBNull(Row("Name")) Then
                            .Name = Row("Name")
                        End If

                        If Not IsDBNull(Row("DefaultValue")) Then
                            .DefaultValue = Row("DefaultValue")
                        End If

                        If Not IsDBNull(Row("EnvironmentVariable")) Then
                            .EnvironmentVariable = Row("EnvironmentVariable")
                        End If

                        If Not IsDBNull(Row("FieldType")) Then
                            .FieldType = Row("FieldType")
                        End If

                        If Not IsDBNull(Row("IdHelp")) Then
                            .IdHelp = Row("IdHelp")
                        End If

                        If Not IsDBNull(Row("ProcedureId")) Then
                            .ProcedureId = Row("ProcedureId")
                        End If

                        If Not IsDBNull(Row("Mandatory")) Then
                            .Mandatory = Row("Mandatory")
                        End If

                        If Not IsDBNull(Row("Read_Only")) Then
                            .Read_Only = Row("Read_Only")
                        End If

                        If Not IsDBNull(Row("Type")) Then
                            .Type = Row("Type")
                        End If

                        If Not IsDBNull(Row("FatherField")) Then
                            .FatherField = Row("FatherField")
                        End If


                    End With

                End If

            Catch ex As Exception
                ' The original exception is replaced by a plain Exception that keeps only its
                ' message, so nested calls stack the prefix. For example, a bad row read through
                ' GetEntityObjects(Id) reaches the caller as "Error: Error: ...".
                Dim strError As String = String.Format("Error: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)

            End Try

            Return objInfo

        End Function


        ''' <summary>
        ''' An Id of zero or less returns Nothing without querying the database. When rows come
        ''' back, only the first one is mapped; when none match, the result is also Nothing.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_ProgramParametersInfo


            Dim objInfo As CLS_ProgramParametersInfo = Nothing
            Dim dtbResults As DataTable

            Try

                If Id > 0 Then

                    If Not String.IsNullOrEmpty(Me._strTableName) Then


                        ' Id is formatted straight into the WHERE clause of SQL_GetEntityObjects.
                        ' For example, Id 42 gives SELECT * FROM [table] WHERE [Id] = 42, with the
                        ' resolved table name in place of table.
                        dtbResults = SqlHelper.ExecuteDatatable(String.Format(SQL_GetEntityObjects, Me._strTableName, Id.ToString()), Me.ConnectionString)

                        If Not (dtbResults Is Nothing) Then
                            If dtbResults.Rows.Count > 0 Then

                                objInfo = GetEntityObjects(dtbResults.Rows(0))

                            End If
                        End If

                    Else
                        Throw New Exception(String.Format(MsgEx_PropRequired, Me._strTableName))
                    End If

                End If

            Catch ex As Exception
                Dim strError As String = String.Format("Error: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try

            Return objInfo

        End Function

        ''' <summary>
        ''' Finds a parameter by name within one procedure. An empty or Nothing name returns Nothing
        ''' without a query, and when several rows match, only the first is mapped.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Name As String, ByVal ProcedureId As Integer) As CLS_ProgramParametersInfo


            Dim objInfo As CLS_ProgramParametersInfo = Nothing
            Dim dtbResults As DataTable

            Try

                If Not String.IsNullOrEmpty(Name) Then

                    If Not String.IsNullOrEmpty(Me._strTableName) Then


                        ' Doubling single quotes keeps the name inside the quoted SQL literal. For
                        ' example, the name Max'Temp is sent as 'Max''Temp', which the server
                        ' reads back as Max'Temp.
                        dtbResults = SqlHelper.ExecuteDatatable(String.Format(SQL_GetEntityObjects_ByName, Me._strTableName, Name.Replace("'", "''"), ProcedureId.ToString()), Me.ConnectionString)

                        If Not (dtbResults Is Nothing) Then
                            If dtbResults.Rows.Count > 0 Then

                                objInfo = GetEntityObjects(dtbResults.Rows(0))

                            End If
                        End If

                    Else
                        Throw New Exception(String.Format(MsgEx_PropRequired, Me._strTableName))
                    End If

                End If

            Catch ex As Exception
                Dim strError As String = String.Format("Error: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try

            Return objInfo

        End Function


        ''' <summary>
        ''' Returns every row in the table. If the result is empty, or SqlHelper returns Nothing,
        ''' the Return inside the If is skipped and the function ends without a value. The caller
        ''' then gets Nothing, not the empty list built below, so callers must check for Nothing.
        ''' </summary>
        Public Function GetEntityObjects() As Generic.List(Of CLS_ProgramParametersInfo)

            Dim objInfoList As Generic.List(Of CLS_ProgramParametersInfo) = Nothing
            Dim dtbResults As DataTable

            Try

                objInfoList = New Generic.List(Of CLS_ProgramParametersInfo)()

                If Not String.IsNullOrEmpty(Me._strTableName) Then

                    dtbResults = SqlHelper.ExecuteDatatable(String.Format(SQL_GetEntityObjects_All, Me._strTableName), Me.ConnectionString)

                    If Not (dtbResults Is Nothing) Then
                        If dtbResults.Rows.Count > 0 Then

                            For Each drwItem As DataRow In dtbResults.Rows
                                ' Each row goes through the DataRow overload, so a failure on any
                                ' single row aborts the whole list and surfaces as a rewrapped
                                ' exception.
                                objInfoList.Add(GetEntityObjects(drwItem))
                            Next

                            Return objInfoList

                        End If
                    End If

                Else
                    ' This message names BookName rather than the resolved table name.
                    Throw New Exception(String.Format(MsgEx_PropRequired, BookName))
                End If

            Catch ex As Exception
                Dim strError As String = String.Format("Error: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try

        End Function

        ''' <summary>
        ''' Selects the rows whose RecipeId equals the argument, sorted by Position, so the list
        ''' order follows that column. Like the parameterless overload, it returns Nothing when no
        ''' row matches. Unlike GetEntityObjects(Id), it does not check that Id is positive.
        ''' </summary>
        Public Function GetEntityObjectsList(ByVal Id As Integer) As Generic.List(Of CLS_ProgramParametersInfo)

            Dim objInfoList As Generic.List(Of CLS_ProgramParametersInfo) = Nothing
            Dim dtbResults As DataTable

            Try

                objInfoList = New Generic.List(Of CLS_ProgramParametersInfo)()

                If Not String.IsNullOrEmpty(Me._strTableName) Then

                    dtbResults = SqlHelper.ExecuteDatatable(String.Format(SQL_GetEntityObjects_ALLBY_RecipeId, Me._strTableName, Id), Me.ConnectionString)

                    If Not (dtbResults Is Nothing) Then
                        If dtbResults.Rows.Count > 0 Then

                            For Each drwItem As DataRow In dtbResults.Rows
                                objInfoList.Add(GetEntityObjects(drwItem))
                            Next

                            Return objInfoList

                        End If
                    End If

                Else
                    Throw New Exception(String.Format(MsgEx_PropRequired, BookName))
                End If

            Catch ex As Exception
                Dim strError As String = String.Format("Error: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try

        End Function

        ''' <summary>
        ''' Builds one CLS_FieldValues per column, each tagged Texto or Numero, and passes them with
        ''' BookName to InsertinBook, returning its result unchanged. Id is not in the list, so the
        ''' new row's key is left to that function. A Nothing argument skips all of this and returns
        ''' 0, the Integer default.
        ''' </summary>
        Public Function Insert(ByVal ProgramParametersInfo As CLS_ProgramParametersInfo) As Integer


            Dim intResult As Integer
            Dim objFieldValuesList As Generic.List(Of CLS_FieldValues)

            Try

                If Not (ProgramParametersInfo Is Nothing) Then

                    objFieldValuesList = New Generic.List(Of CLS_FieldValues)

                    With ProgramParametersInfo

                        objFieldValuesList.Add(New CLS_FieldValues(FN_Comparator, .Comparator, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Description, .Description, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Name, .Name, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_DefaultValue, .DefaultValue, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_EnvironmentVariable, .EnvironmentVariable, ModEnums.FieldType.Numero))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_FieldType, .FieldType, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_IdHelp, .IdHelp, ModEnums.FieldType.Numero))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_ProcedureId, .ProcedureId, ModEnums.FieldType.Numero))
                        ' Booleans are stored as 1 or 0; for example, Mandatory True gives 1. IIf
                        ' returns Object, so the number reaches CLS_FieldValues boxed.
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Mandatory, IIf(.Mandatory, 1, 0), ModEnums.FieldType.Numero))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Read_Only, IIf(.Read_Only, 1, 0), ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Type, .Type, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_FatherField, .FatherField, ModEnums.FieldType.Texto))

                    End With

                    intResult = CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookName, objFieldValuesList, Nothing)

                    Return intResult

                End If

            Catch ex As Exception
                Dim strError As String = String.Format("Error: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try

        End Function

        ''' <summary>
        ''' Sends the same twelve columns as Insert, plus the entity's Id widened to Long to select
        ''' the row. The list order and type tags mirror Insert, so any column change must be made
        ''' in both methods. A Nothing argument returns 0.
        ''' </summary>
        Public Function Update(ByVal ProgramParametersInfo As CLS_ProgramParametersInfo) As Integer


            Dim intResult As Integer
            Dim objFieldValuesList As Generic.List(Of CLS_FieldValues)

            Try

                If Not (ProgramParametersInfo Is Nothing) Then

                    objFieldValuesList = New Generic.List(Of CLS_FieldValues)

                    With ProgramParametersInfo

                        objFieldValuesList.Add(New CLS_FieldValues(FN_Comparator, .Comparator, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Description, .Description, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Name, .Name, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_DefaultValue, .DefaultValue, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_EnvironmentVariable, .EnvironmentVariable, ModEnums.FieldType.Numero))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_FieldType, .FieldType, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_IdHelp, .IdHelp, ModEnums.FieldType.Numero))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_ProcedureId, .ProcedureId, ModEnums.FieldType.Numero))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Mandatory, IIf(.Mandatory, 1, 0), ModEnums.FieldType.Numero))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Read_Only, IIf(.Read_Only, 1, 0), ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_Type, .Type, ModEnums.FieldType.Texto))
                        objFieldValuesList.Add(New CLS_FieldValues(FN_FatherField, .FatherField, ModEnums.FieldType.Texto))

                    End With

                    ' The third argument is Nothing here, just as in Insert.
                    intResult = CoreFoundation.eBOOK.DataLayer.Functions.UpdateinBook(BookName, objFieldValuesList, Nothing, CLng(ProgramParametersInfo.Id))

                    Return intResult

                End If

            Catch ex As Exception
                Dim strError As String = String.Format("Error: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try

        End Function

        ''' <summary>
        ''' Runs SQL_DELETE directly through SqlHelper rather than through the shared book
        ''' functions, and returns whatever ExecuteNonQuery reports. Id is not range-checked here,
        ''' unlike the single-row lookup.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer


            Dim intResult As Integer

            Try

                If Not String.IsNullOrEmpty(Me._strTableName) Then


                    intResult = SqlHelper.ExecuteNonQuery(String.Format(SQL_DELETE, Me._strTableName, Id), Me.ConnectionString)

                    Return intResult

                Else
                    Throw New Exception(String.Format(MsgEx_PropRequired, BookName))
                End If

            Catch ex As Exception
                Dim strError As String = String.Format("Error: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try

        End Function

        ''' <summary>
        ''' Returns Id/Text pairs from the Helps table for ProcedureId 1, sorted by Position. The
        ''' resolved table name only decides whether the query runs; it is not part of the query.
        ''' Any exception is swallowed, so a failure and an empty table name both return Nothing.
        ''' </summary>
        Public Function GetSimpleTableHelp() As DataTable

            Dim dtbHelp As DataTable = Nothing
            Try

                If Not String.IsNullOrEmpty(Me._strTableName) Then

                    dtbHelp = SqlHelper.ExecuteDatatable(String.Format(SQL_GETTABLEHELP), Me.ConnectionString)

                End If

            Catch ex As Exception

            End Try

            Return dtbHelp

        End Function

#Region "SQL Data"

        ' ACA PONER LAS PROPIEDADES BASICAS DE LA TABLA
        Private Const FN_Comparator As String = "Comparator"
        ''' <summary>
        ''' Like FN_Comparator above, these column names feed the field/value lists in Insert and
        ''' Update. They must match the names read back in GetEntityObjects(Row), or stored and
        ''' loaded values will not line up.
        ''' </summary>
        Private Const FN_Description As String = "Description"
        Private Const FN_Name As String = "Name"
        Private Const FN_DefaultValue As String = "DefaultValue"
        Private Const FN_EnvironmentVariable As String = "EnvironmentVariable"
        Private Const FN_FieldType As String = "FieldType"
        Private Const FN_IdHelp As String = "IdHelp"
        Private Const FN_ProcedureId As String = "ProcedureId"
        Private Const FN_Mandatory As String = "Mandatory"
        Private Const FN_Read_Only As String = "Read_Only"
        Private Const FN_Type As String = "Type"
        Private Const FN_FatherField As String = "FatherField"
        ''' <summary>
        ''' In these templates, {0} is the resolved table name inside brackets, and {1} onward are
        ''' the caller's values formatted as text.
        ''' </summary>
        Private Const SQL_GetEntityObjects As String = "SELECT * FROM [{0}] WHERE [Id] = {1}"
        ''' <summary>
        ''' Name is placed inside quotes, so it relies on the quote doubling done by the caller,
        ''' while ProcedureId is placed unquoted as a number.
        ''' </summary>
        Private Const SQL_GetEntityObjects_ByName As String = "SELECT * FROM [{0}] WHERE [Name] = '{1}' and ProcedureId = {2}"
        Private Const SQL_GetEntityObjects_All As String = "SELECT * FROM [{0}]"
        ''' <summary>
        ''' Filters on RecipeId and sorts by Position; the entity mapping reads neither column.
        ''' </summary>
        Private Const SQL_GetEntityObjects_ALLBY_RecipeId As String = "SELECT * FROM [{0}] WHERE RecipeId = {1} Order by Position "

        Private Const SQL_DELETE As String = "DELETE FROM [{0}] WHERE Id = {1}"

        'MENSAJES DE ERROR
        Private Const MsgEx_PropRequired As String = "The following Property is required: {0}"

        ''' <summary>
        ''' This fixed query has no placeholders, so the String.Format call in GetSimpleTableHelp
        ''' returns it unchanged.
        ''' </summary>
        Private Const SQL_GETTABLEHELP As String = "Select Id as Value, [Text] as [Text] From Helps Where ProcedureId = 1 Order By Position "

#End Region


    End Class

End Namespace
