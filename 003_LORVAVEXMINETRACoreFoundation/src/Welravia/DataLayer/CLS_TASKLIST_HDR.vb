Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones

Namespace Welravia.DataLayer

    ''' <summary>
    ''' Maps task list header records between the database and CLS_TaskListInfo objects. Each SQL
    ''' statement is built by formatting a text template held in [GLOBAL].STATEMENTS and is run
    ''' through SqlHelper against the instance's ConnectionString. Insert and Update flatten an
    ''' entity into template arguments. GetTaskList(Integer) and FindBy turn result rows back into
    ''' entities through GetTaskList(DataRow), while SimpleHelp_FindBy maps only four columns
    ''' itself. FindBy and SimpleHelp_FindBy build their filters by comparing the caller's object
    ''' with a freshly constructed one, so only fields that differ from their defaults become
    ''' conditions. Every data method except GetTaskListId writes its failure message to the console
    ''' before rethrowing it as a new Exception.
    ''' </summary>
    Public Class CLS_TASKLIST_HDR

        ''' <summary>
        ''' Seeds ConnectionString from the global configuration. When CONFIG is Nothing or its
        ''' connection string is empty, the property stays Nothing until the caller assigns it. Each
        ''' method reads Me.ConnectionString at call time, so a value set after construction is used
        ''' by every later call.
        ''' </summary>
        Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.WelraviaConnectionString) Then
                    ' Writing _ConnectionString sets the implicit backing field of the
                    ' auto-implemented ConnectionString property.
                    _ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Propiedad de cadena de conexion
        ''' 
        ''' </summary>
        ''' Inicializada por defecto con la cadena de conexion para el modulo
        ''' de Estudios de aerolineas
        ''' 
        ''' <value>Cadena de conexion leida del app.config</value>
        ''' <returns>Cadena de conextion de la instancia de la clase, leida del app.config por defecto</returns>
        Public Property ConnectionString As String


        ''' <summary>
        ''' Inserta una Tabla de Tareas por Lista de Chequeo
        ''' </summary>
        ''' <param name="TaskListInfo">Tarea por Lista de Chequeo a insertar</param>
        ''' <returns>Cantidad de registros insertados</returns>
        Public Function Insert(TaskListInfo As EntityObjects.CLS_TaskListInfo) As Integer

            ' Nothing assigned to an Integer gives 0, but every failure path below throws, so the
            ' value actually returned always comes from ExecuteScalar.
            Dim insertResult As Integer = Nothing

            Try

                ' A null argument throws inside the Try, so the Catch below wraps that message
                ' into the insert-failure message instead of letting it escape unchanged.
                If TaskListInfo IsNot Nothing Then

                    With TaskListInfo

                        ' Booleans reach the template as 1 or 0 through IIf, and text fields pass
                        ' through sqlEscape first. The argument order (code, name, description,
                        ' enabled, creation user, step, silence mode) must match the placeholders
                        ' {0} to {6} of the insert template.
                        Dim insertSql As String = String.Format([GLOBAL].STATEMENTS.SQL_002011_INSERT_INTO_TBETUDSTASK_HDR,
                                                        sqlEscape(.Code), sqlEscape(.Name), sqlEscape(.Description),
                                                        IIf(.EnabledStatus, 1, 0), sqlEscape(.CreationUser), .CurrentStep,
                                                        IIf(.IsSilenceMode, 1, 0))

                        ' The method returns whatever scalar the insert statement produces,
                        ' implicitly converted to Integer; its meaning depends on the statement
                        ' text in STATEMENTS.
                        insertResult = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(insertSql, Me.ConnectionString)

                    End With

                Else

                    Throw New Exception([GLOBAL].STATEMENTS.ERROR_001035_THE_TASKLIST_CANNOT_BE_NULL)

                End If

            Catch ex As Exception

                ' Only ex.Message is kept, so the original exception type and stack trace are not
                ' carried into the rethrown exception.
                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_001019_INSERT_TASKLIST_FAILS, ex.Message)

                Console.WriteLine(msg)
                ' Callers cannot catch a more specific exception type from this class; they get
                ' only the formatted message.
                Throw New Exception(msg)

            End Try

            Return insertResult

        End Function

        ''' <summary>
        ''' Actualiza una Tarea por Lista de Chequeo
        ''' </summary>
        ''' <param name="TaskListInfo">Tarea por Lista de Chequeo a actualizar</param>
        ''' <returns>Cantidad de registros actualizados</returns>
        Public Function Update(TaskListInfo As EntityObjects.CLS_TaskListInfo) As Integer

            ' Like Insert, the returned value always comes from ExecuteScalar, because any failure
            ' throws before the return.
            Dim updateResult As Integer = Nothing

            Try

                If TaskListInfo IsNot Nothing Then

                    With TaskListInfo

                        ' Same argument order as Insert, with .Id appended as the eighth argument
                        ' ({7}), which identifies the record to update.
                        Dim updateSql As String = String.Format([GLOBAL].STATEMENTS.SQL_002012_UPDATE_TBETUDSTASK_HDR,
                                                        sqlEscape(.Code), sqlEscape(.Name), sqlEscape(.Description),
                                                        IIf(.EnabledStatus, 1, 0), sqlEscape(.CreationUser),
                                                        .CurrentStep, IIf(.IsSilenceMode, 1, 0), .Id)

                        updateResult = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(updateSql, Me.ConnectionString)

                    End With

                Else

                    ' As in Insert, this throw is caught by the Catch below and rethrown inside
                    ' the update-failure message.
                    Throw New Exception([GLOBAL].STATEMENTS.ERROR_001047_THE_TASKLIST_CANNOT_BE_NULL)

                End If

            Catch ex As Exception

                ' The update-failure message embeds only the inner message, so a null-argument
                ' failure reads as an update failure whose text contains the null-argument
                ' message.
                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_001035_UPDATE_TASKLIST_FAILS, ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

            Return updateResult

        End Function

        ''' <summary>
        ''' Elimina una Tarea por lista de Chequeo
        ''' </summary>
        ''' <param name="TaskListId">Identificador de la tarea por lista de chequeo que se va a eliminar</param>
        ''' <returns>Cantidad de registros Eliminados</returns>
        Public Function Delete(TaskListId As Integer) As Integer

            ' TaskListId is not validated; any integer, including 0 or a negative one, is
            ' formatted into the statement and sent to the database.
            Dim deleteResult As Integer = Nothing

            Try


                Dim deleteSql As String = String.Format([GLOBAL].STATEMENTS.SQL_002011_DELETE_TBETUDSTASK_HDR, TaskListId)

                ' The returned number is the scalar produced by the delete statement, implicitly
                ' converted to Integer.
                deleteResult = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(deleteSql, Me.ConnectionString)

            Catch ex As Exception
                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_002024_DELETE_TASKLIST_FAILS, ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

            Return deleteResult

        End Function

        ''' <summary>
        ''' Retorna una tarea por lista de chequeo
        ''' </summary>
        ''' <param name="TaskListId">Identificador de la tarea por lista de chequeo que se desea consultar</param>
        ''' <returns>Objeto de negocio de Tarea por lista de chequeo</returns>
        Public Function GetTaskList(TaskListId As Integer) As EntityObjects.CLS_TaskListInfo

            ' Stays Nothing when no row matches, so a missing id yields Nothing rather than an
            ' exception, and callers must check for it.
            Dim result As EntityObjects.CLS_TaskListInfo = Nothing

            Try

                Dim selectSql As String = String.Format([GLOBAL].STATEMENTS.SQL_002011_SELECT_TBETUDSTASK_HDR, TaskListId)

                ' ExecuteDatatable may give Nothing or an empty table; both cases fall through and
                ' return Nothing.
                Dim resultData As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(selectSql, Me.ConnectionString)
                If resultData IsNot Nothing Then

                    ' Only the first row is mapped; any further rows the statement returns are
                    ' ignored.
                    If resultData.Rows.Count > 0 Then

                        ' Delegates to the DataRow overload. An error there is already wrapped
                        ' once, and the Catch below wraps it again with the same template, so the
                        ' final message contains the failure text twice.
                        result = GetTaskList(resultData.Rows(0))

                    End If

                End If

            Catch ex As Exception

                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_002041_GET_TASKLIST_FAILS, ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

            Return result

        End Function

        ''' <summary>
        ''' Carga o pobla una instancia de la tarea por lista de chequeo a partir de un datarow
        ''' </summary>
        ''' <param name="Row">Registro que contienen los valores que carga la instancia de la tarea por lista de chequeo</param>
        ''' <returns>Un instancia de la tarea por lista de chequeo inicializada</returns>
        Public Function GetTaskList(Row As DataRow) As EntityObjects.CLS_TaskListInfo

            ' Also used by FindBy for every result row, so changes to this mapping affect both
            ' single and list lookups.
            Dim result As EntityObjects.CLS_TaskListInfo = Nothing

            Try

                If Row IsNot Nothing Then

                    ' Properties not set below keep the defaults CLS_TaskListInfo gives them, for
                    ' example when a nullable column holds DBNull.
                    Dim newTaskList As New EntityObjects.CLS_TaskListInfo

                    With newTaskList

                        ' Id, creation date, step and silence mode are copied only when the column
                        ' is not DBNull; otherwise the property keeps its default.
                        If Not IsDBNull(Row([GLOBAL].STATEMENTS.DBFIELD_001007_ID)) Then

                            .Id = Row([GLOBAL].STATEMENTS.DBFIELD_001007_ID)

                        End If

                        ' The text columns skip the DBNull check because DBNull.ToString returns
                        ' an empty string, so a null code, name or description becomes "" after
                        ' Trim. A column name missing from the row's table throws, and the Catch
                        ' below wraps that error.
                        .Code = Row([GLOBAL].STATEMENTS.DBFIELD_003091_CODE).ToString.Trim
                        .Name = Row([GLOBAL].STATEMENTS.DBFIELD_001021_NAME).ToString.Trim
                        .Description = Row([GLOBAL].STATEMENTS.DBFIELD_002016_DESCRIPTION).ToString.Trim

                        If Not IsDBNull(Row([GLOBAL].STATEMENTS.DBFIELD_001025_ENABLED)) Then

                            ' Only a stored value of exactly 1 sets EnabledStatus. A 0, or any
                            ' other number such as 2, leaves the default value.
                            If Row([GLOBAL].STATEMENTS.DBFIELD_001025_ENABLED) = 1 Then

                                .EnabledStatus = True

                            End If

                        End If

                        ' The column value is assigned through implicit conversion to the
                        ' CreationDate property.
                        If Not IsDBNull(Row([GLOBAL].STATEMENTS.DBFIELD_003049_CREATIONDATE)) Then

                            .CreationDate = Row([GLOBAL].STATEMENTS.DBFIELD_003049_CREATIONDATE)

                        End If

                        ' Creation user is read like the other text columns, so DBNull becomes an
                        ' empty string.
                        .CreationUser = Row([GLOBAL].STATEMENTS.DBFIELD_003049_CREATIONUSER).ToString.Trim

                        If Not IsDBNull(Row([GLOBAL].STATEMENTS.DBFIELD_001041_STEP)) Then

                            .CurrentStep = Row([GLOBAL].STATEMENTS.DBFIELD_001041_STEP)

                        End If

                        ' Unlike the enabled column, silence mode is assigned directly through
                        ' implicit conversion rather than by comparing with 1.
                        If Not IsDBNull(Row([GLOBAL].STATEMENTS.DBFIELD_001044_ISSILENCEMODE)) Then

                            .IsSilenceMode = Row([GLOBAL].STATEMENTS.DBFIELD_001044_ISSILENCEMODE)

                        End If

                    End With

                    result = newTaskList

                Else

                    ' Reached only for a Nothing row; the Catch then rethrows it wrapped in the
                    ' get-failure message.
                    Throw New Exception([GLOBAL].STATEMENTS.ERROR_002041_ROW_CANNOT_BE_NULL)

                End If

            Catch ex As Exception

                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_002041_GET_TASKLIST_FAILS, ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

            Return result

        End Function

        ''' <summary>
        ''' Busqueda de Tareas por Lista de Chequeo
        ''' </summary>
        ''' <param name="TaskList">Objeto de negocio con los campos a filtrar para la consulta</param>
        ''' <returns>Listado de objetos de negocio que coinciden con el filtro ingresado.
        ''' Uno o más objetos. NULL si no hay coincidencias.</returns>
        Public Function FindBy(TaskList As EntityObjects.CLS_TaskListInfo) As List(Of EntityObjects.CLS_TaskListInfo)

            ' Nothing is returned, not an empty list, when the query yields no rows, matching the
            ' documented contract.
            Dim result As List(Of EntityObjects.CLS_TaskListInfo) = Nothing

            Try

                If TaskList IsNot Nothing Then

                    ' A default-constructed entity serves as the baseline. Each field of the
                    ' argument that differs from this instance's value becomes a filter, so a
                    ' field left at its default is never filtered on.
                    Dim newTaskList As New EntityObjects.CLS_TaskListInfo

                    With newTaskList

                        Dim _where As String = String.Empty

                        ' The comparison ignores case, so a value that matches the default except
                        ' for letter case adds no filter.
                        If String.Compare(TaskList.CreationUser, .CreationUser, True) <> 0 Then

                            ' Each field has a first-condition template and an other-condition
                            ' template. The first filter appended uses the former, and every later
                            ' one uses the latter. For example, if only Code and Name differ,
                            ' _where becomes the code filter formatted with SQL_05113_CODE_FILTER,
                            ' followed by the name filter formatted with
                            ' SQL_06023_NAME_FILTER_OTHER_CONDITION.
                            If _where.Trim = String.Empty Then
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05111_CREATION_FILTER, sqlEscape(TaskList.CreationUser))
                            Else
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05112_CREATION_FILTER, sqlEscape(TaskList.CreationUser))
                            End If

                        End If

                        If String.Compare(TaskList.Code, .Code, True) <> 0 Then

                            If _where.Trim = String.Empty Then
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05113_CODE_FILTER, sqlEscape(TaskList.Code))
                            Else
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05114_CODE_FILTER, sqlEscape(TaskList.Code))
                            End If

                        End If

                        If String.Compare(TaskList.Description, .Description, True) <> 0 Then

                            If _where.Trim = String.Empty Then
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05115_DESCRIPTION_FILTER, sqlEscape(TaskList.Description))
                            Else
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05116_DESCRIPTION_FILTER, sqlEscape(TaskList.Description))
                            End If

                        End If

                        ' Numeric fields are concatenated onto the template rather than formatted,
                        ' so the template text must end exactly where the number belongs.
                        If TaskList.CurrentStep <> .CurrentStep Then

                            If _where.Trim = String.Empty Then
                                _where += [GLOBAL].STATEMENTS.SQL_003021_CURRENTSTEP_FILTER_FIRST_CONDITION & TaskList.CurrentStep
                            Else
                                _where += [GLOBAL].STATEMENTS.SQL_003010_CURRENTSTEP_FILTER_OTHER_CONDITION & TaskList.CurrentStep
                            End If

                        End If


                        ' An Id equal to a fresh entity's Id produces no condition, so searching
                        ' by id takes effect only when the id differs from that default.
                        If TaskList.Id <> .Id Then

                            If _where.Trim = String.Empty Then
                                _where += [GLOBAL].STATEMENTS.SQL_00005_ID_FILTER_FIRST_CONDITION & TaskList.Id
                            Else
                                _where += [GLOBAL].STATEMENTS.SQL_06003_ID_FILTER_OTHER_CONDITION & TaskList.Id
                            End If

                        End If

                        If String.Compare(TaskList.Name, .Name, True) <> 0 Then

                            If _where.Trim = String.Empty Then
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_06022_NAME_FILTER_FIRST_CONDITION, sqlEscape(TaskList.Name))
                            Else
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_06023_NAME_FILTER_OTHER_CONDITION, sqlEscape(TaskList.Name))
                            End If

                        End If

                        ' Only a non-empty filter gets the AND prefix. When no field differs, the
                        ' base select runs with nothing appended and returns every row it selects.
                        If _where.Trim <> String.Empty Then

                            _where = [GLOBAL].STATEMENTS.SQL_06009_AND_CONDITION & _where

                        End If

                        ' The final statement is the base select text followed directly by the
                        ' prefixed filter, with no separator added here.
                        Dim selectSql As String = [GLOBAL].STATEMENTS.SQL_05024_SELECT_FROM_TBETUDSTASK & _where
                        Dim resultData As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(selectSql, Me.ConnectionString)

                        ' A null or empty table leaves result as Nothing, as described in the
                        ' returns documentation.
                        If resultData IsNot Nothing Then
                            If resultData.Rows.Count > 0 Then

                                Dim list As New List(Of EntityObjects.CLS_TaskListInfo)

                                For Each row As DataRow In resultData.Rows

                                    ' Each row is mapped through GetTaskList(DataRow), so a row
                                    ' that fails to map aborts the whole search rather than being
                                    ' skipped.
                                    list.Add(GetTaskList(row))

                                Next

                                result = list

                            End If
                        End If

                    End With

                Else

                    ' Caught by the Catch below and rethrown inside the find-by failure message.
                    Throw New Exception([GLOBAL].STATEMENTS.ERROR_002018_TASKLIST_TO_FIND_CANNOT_BE_NULL)

                End If

            Catch ex As Exception

                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_002012_FIND_BY_TASKLIST_FAILS, ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

            Return result

        End Function

        ''' <summary>
        ''' Busqueda de Tareas por Lista de Chequeo para Ayuda Simple
        ''' </summary>
        ''' <param name="TaskList">Objeto de negocio con los campos a filtrar para la consulta</param>
        ''' <returns>Listado de objetos de negocio que coinciden con el filtro ingresado.
        ''' Uno o más objetos. NULL si no hay coincidencias.</returns>
        Public Function SimpleHelp_FindBy(TaskList As EntityObjects.CLS_TaskListInfo) As List(Of EntityObjects.CLS_TaskListInfo)

            Dim result As List(Of EntityObjects.CLS_TaskListInfo) = Nothing

            Try

                If TaskList IsNot Nothing Then

                    ' The filter-building blocks below repeat those of FindBy step for step, with
                    ' the same baseline comparison and template choice. Only the base select and
                    ' the row mapping differ.
                    Dim newTaskList As New EntityObjects.CLS_TaskListInfo

                    With newTaskList

                        Dim _where As String = String.Empty

                        If String.Compare(TaskList.CreationUser, .CreationUser, True) <> 0 Then

                            If _where.Trim = String.Empty Then
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05111_CREATION_FILTER, sqlEscape(TaskList.CreationUser))
                            Else
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05112_CREATION_FILTER, sqlEscape(TaskList.CreationUser))
                            End If

                        End If

                        If String.Compare(TaskList.Code, .Code, True) <> 0 Then

                            If _where.Trim = String.Empty Then
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05113_CODE_FILTER, sqlEscape(TaskList.Code))
                            Else
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05114_CODE_FILTER, sqlEscape(TaskList.Code))
                            End If

                        End If

                        If String.Compare(TaskList.Description, .Description, True) <> 0 Then

                            If _where.Trim = String.Empty Then
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05115_DESCRIPTION_FILTER, sqlEscape(TaskList.Description))
                            Else
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_05116_DESCRIPTION_FILTER, sqlEscape(TaskList.Description))
                            End If

                        End If

                        If TaskList.CurrentStep <> .CurrentStep Then

                            If _where.Trim = String.Empty Then
                                _where += [GLOBAL].STATEMENTS.SQL_003021_CURRENTSTEP_FILTER_FIRST_CONDITION & TaskList.CurrentStep
                            Else
                                _where += [GLOBAL].STATEMENTS.SQL_003010_CURRENTSTEP_FILTER_OTHER_CONDITION & TaskList.CurrentStep
                            End If

                        End If

                        If TaskList.Id <> .Id Then

                            If _where.Trim = String.Empty Then
                                _where += [GLOBAL].STATEMENTS.SQL_00005_ID_FILTER_FIRST_CONDITION & TaskList.Id
                            Else
                                _where += [GLOBAL].STATEMENTS.SQL_06003_ID_FILTER_OTHER_CONDITION & TaskList.Id
                            End If

                        End If

                        If String.Compare(TaskList.Name, .Name, True) <> 0 Then

                            If _where.Trim = String.Empty Then
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_06022_NAME_FILTER_FIRST_CONDITION, sqlEscape(TaskList.Name))
                            Else
                                _where += String.Format([GLOBAL].STATEMENTS.SQL_06023_NAME_FILTER_OTHER_CONDITION, sqlEscape(TaskList.Name))
                            End If

                        End If

                        If _where.Trim <> String.Empty Then

                            _where = [GLOBAL].STATEMENTS.SQL_06009_AND_CONDITION & _where

                        End If

                        ' The simple-help select takes the place of the full select, and the same
                        ' AND-prefixed filter is appended to it.
                        Dim selectSql As String = [GLOBAL].STATEMENTS.SQL_06010_SIMPLE_HELP_SELECT_OF_TBETUDSTASK_HEADER & _where
                        Dim resultData As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(selectSql, Me.ConnectionString)

                        If resultData IsNot Nothing Then
                            If resultData.Rows.Count > 0 Then

                                Dim list As New List(Of EntityObjects.CLS_TaskListInfo)
                                Dim row As DataRow

                                For Each row In resultData.Rows

                                    ' Only Id, code, name and description are filled, so every
                                    ' other property keeps its default. Id is read without the
                                    ' DBNull check that GetTaskList(DataRow) performs.
                                    list.Add(New EntityObjects.CLS_TaskListInfo With
                                                        {
                                                            .Id = row([GLOBAL].STATEMENTS.DBFIELD_001007_ID),
                                                            .Code = row([GLOBAL].STATEMENTS.DBFIELD_003091_CODE).ToString.Trim,
                                                            .Name = row([GLOBAL].STATEMENTS.DBFIELD_001021_NAME).ToString.Trim,
                                                            .Description = row([GLOBAL].STATEMENTS.DBFIELD_002016_DESCRIPTION).ToString.Trim
                                                        }
                                             )

                                Next

                                ' As in FindBy, the list is returned only when at least one row
                                ' came back; otherwise the result stays Nothing.
                                result = list

                            End If
                        End If

                    End With

                Else

                    Throw New Exception([GLOBAL].STATEMENTS.ERROR_002018_TASKLIST_TO_FIND_CANNOT_BE_NULL)

                End If

            Catch ex As Exception

                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_003020_SIMPLE_HELP_FIND_BY_TASKLIST_FAILS, ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

            Return result


        End Function

        ''' <summary>
        ''' Returns the raw DataTable for the simple-help list, without mapping its rows to
        ''' entities.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable

            Dim result As DataTable = Nothing

            Try

                ' The field-name constants are passed as format arguments {0} to {3} (id, code,
                ' name, description), so the column names come from the same constants the row
                ' mappers use.
                Dim sql As String = String.Format([GLOBAL].STATEMENTS.SQL_005010_SELECT_ID_CODE_NAME_DESCRIPTION_OF_TBETUDSTASK_HEADER_TABLE,
                                                  [GLOBAL].STATEMENTS.DBFIELD_001007_ID, [GLOBAL].STATEMENTS.DBFIELD_003091_CODE,
                                                  [GLOBAL].STATEMENTS.DBFIELD_001021_NAME, [GLOBAL].STATEMENTS.DBFIELD_002016_DESCRIPTION)

                Dim resultData As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
                ' Whatever SqlHelper returns, including Nothing or an empty table, is passed
                ' straight to the caller.
                result = resultData

            Catch ex As Exception

                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_004057_GET_SIMPLE_HELP_TABLE_OF_TBETUDSTASK_HEADER_TABLE_FAILS, ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

            Return result


        End Function

        ''' <summary>
        ''' Looks up a task list's name by its identifier and returns it as a string.
        ''' </summary>
        Public Function GetTaskListName(TaskList_Id As Integer) As String

            Dim result As String = Nothing

            Try

                ' The id is concatenated onto the statement, so the template must end where the id
                ' value goes. The scalar result is implicitly converted to String.
                Dim selectSql As String = [GLOBAL].STATEMENTS.SQL_004023_SELECT_TBETUDSTASK_HDR_NAME_FROM_ID & TaskList_Id
                Dim resultData As String = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(selectSql, Me.ConnectionString)
                result = resultData

            Catch ex As Exception

                Dim msg As String = String.Format([GLOBAL].STATEMENTS.ERROR_004035_GET_TASK_LIST_NAME_FAILS, ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

            Return result

        End Function

        ''' <summary>
        ''' Retorna el ID de una tarea por lista de chequeo con un nombre especifico
        ''' </summary>
        ''' <param name="TaskList_Name">Nombre de la clase de tarea por lista de chequeo que se desea consultar</param>
        ''' <returns>Identificador de la tarea por lista de chequeo</returns>
        Public Function GetTaskListId(TaskList_Name As String) As Integer

            ' Nothing assigned to an Integer gives 0; on success it is replaced by the converted
            ' scalar.
            Dim result As Integer = Nothing

            Try

                ' The name goes through sqlEscape and is formatted into the template's placeholder
                ' {0}.
                Dim selectSql As String = String.Format([GLOBAL].STATEMENTS.SQL_004022_SELECT_TBETUDSTASK_HDR_ID_FROM_NAME, sqlEscape(TaskList_Name))
                ' The scalar returned by the lookup is implicitly converted to Integer before
                ' being returned.
                Dim resultData As Integer = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(selectSql, Me.ConnectionString)
                result = resultData

            Catch ex As Exception

                ' Unlike the other methods, the failure is not written to the console, and the
                ' message reuses the error template that GetTaskListName uses.
                Throw New Exception(String.Format([GLOBAL].STATEMENTS.ERROR_004035_GET_TASK_LIST_NAME_FAILS, ex.Message))

            End Try

            Return result

        End Function

    End Class

End Namespace
