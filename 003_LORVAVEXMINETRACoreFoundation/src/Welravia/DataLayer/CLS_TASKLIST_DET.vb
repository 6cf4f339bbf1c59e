' Reads and writes the items of task lists stored in TASK_LIST_DET, mapping each row to a
' CLS_TaskItemInfo. Write operations build SQL text by concatenation or String.Format and send it
' through SqlHelper. Reads run a SELECT and pass each resulting DataRow through the DataRow
' overload of GetTaskListItem, the single place where columns become object fields.
' ConnectionString is the only state the methods share, and each call uses it as it stands at that
' moment. Each public method catches failures, writes a tagged message to the console and rethrows
' it as a new Exception.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones

Namespace Welravia.DataLayer
    Public Class CLS_TASKLIST_DET
        ''' <summary>
        ''' Used by every query in the class. It stays Nothing when the constructor finds no
        ''' configured value, so in that case a caller must assign it before the first database
        ''' call.
        ''' </summary>
        Public Property ConnectionString As String

        Public Sub New()
            ' The value is copied only when the config object exists and its string is non-empty;
            ' otherwise the property keeps its default of Nothing.
            If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.WelraviaConnectionString) Then
                Me.ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Adds one item row and returns whatever SqlHelper.ExecuteScalar yields for the statement.
        ''' A Nothing argument is rejected rather than inserted.
        ''' </summary>
        Public Function Insert(ByVal TaskItemInfo As CLS_TaskItemInfo) As Integer
            Try
                If Not TaskItemInfo Is Nothing Then
                    With TaskItemInfo
                        ' Text fields are wrapped in single quotes after passing through
                        ' sqlEscape, while numeric fields go in unquoted through CStr.
                        ' LAST_EXECUTION is not in the column list, so this statement writes no
                        ' value for it.
                        Return SqlHelper.ExecuteScalar("INSERT INTO TASK_LIST_DET ([TASK_LIST_ID],[ITEM_ID],[ITEM_DESC],[ITEM_TYPE_ID],[ITEM_PARAM]," &
                                                            "[ITEM_ORDER],[ITEM_NEXT_SUCC],[ITEM_NEXT_FAIL],[ENABLED_STATUS],[EXECUTION_STATUS],[INPUT_VARIABLES],[OUTPUT_VARIABLES]) VALUES" &
                                                            "(" & CStr(.TaskListId) & "," & CStr(.ItemId) & ",'" & sqlEscape(.ItemDescription) & "'," & CStr(.ItemTypeId) &
                                                            ",'" & sqlEscape(.ItemParam) & "'," & CStr(.ItemOrder) & "," & CStr(.NextItemSucc) & "," & CStr(.NextItemFail) & "," & CStr(.EnabledStatus) & "," & CStr(.ExecutionStatus) &
                                                            ",'" & sqlEscape(.InputVariables) & "','" & sqlEscape(.OutputVariables) & "')", ConnectionString)
                    End With
                Else
                    ' This is thrown inside the Try, so the Catch below wraps it. The caller then
                    ' sees "DataAccess.TaskListDet.Insert: Imposible insertar elemento de lista de
                    ' tarea -> Error al insertar elemento de tarea: Parámetro vacío".
                    Throw New Exception("Error al insertar elemento de tarea: Parámetro vacío")
                End If
            Catch ex As Exception
                ' Only the message text of the caught exception is carried into the new exception;
                ' its type and inner details are not attached.
                Dim ErrorDesc As String = String.Format("DataAccess.TaskListDet.Insert: Imposible insertar elemento de lista de tarea -> {0}", ex.Message)
                Console.WriteLine(ErrorDesc)
                Throw New Exception(ErrorDesc)
            End Try
        End Function


        ''' <summary>
        ''' Finds the row by TASK_LIST_ID plus ITEM_ID and overwrites every other stored column
        ''' except LAST_EXECUTION. A blank description on the object therefore replaces the stored
        ''' one with an empty string.
        ''' </summary>
        Public Function Update(ByVal TaskItem As CLS_TaskItemInfo) As Integer
            Try
                If Not TaskItem Is Nothing Then
                    With TaskItem
                        ' The placeholder numbers follow the argument order below: {0} and {1} are
                        ' the key values used in the WHERE clause, and {2} through {11} are the
                        ' values being set.
                        Return SqlHelper.ExecuteScalar(String.Format("UPDATE TASK_LIST_DET SET ITEM_DESC='{2}', ITEM_TYPE_ID={3}, ITEM_PARAM='{4}', " &
                                                            "ITEM_ORDER={5}, ITEM_NEXT_SUCC={6}, ITEM_NEXT_FAIL={7}, ENABLED_STATUS={8}, EXECUTION_STATUS={9}, " &
                                                            "INPUT_VARIABLES='{10}', OUTPUT_VARIABLES='{11}' " &
                                                            "WHERE TASK_LIST_ID={0} AND ITEM_ID={1};",
                                            .TaskListId, .ItemId, sqlEscape(.ItemDescription), _
                                            .ItemTypeId, sqlEscape(.ItemParam), .ItemOrder, _
                                            .NextItemSucc, .NextItemFail, .EnabledStatus, .ExecutionStatus, _
                                            sqlEscape(.InputVariables), sqlEscape(.OutputVariables)), ConnectionString)

                    End With
                Else
                    Throw New Exception("Error al insertar elemento: Parámetro vacío")
                End If
            Catch ex As Exception
                Dim ErrorDesc As String = String.Format("DataAccess.TaskListDet.Insert: Imposible insertar elemento de lista de tarea -> {0}", ex.Message)
                Console.WriteLine(ErrorDesc)
                Throw New Exception(ErrorDesc)
            End Try
        End Function

        ''' <summary>
        ''' Matches rows by list id and ITEM_ORDER, not ITEM_ID. Every row in that list with the
        ''' given order is removed, and the result of ExecuteScalar is returned.
        ''' </summary>
        Public Function Delete(ByVal TaskListId As Integer, ByVal ItemOrder As Integer) As Integer
            Try
                Return SqlHelper.ExecuteScalar(String.Format("DELETE FROM TASK_LIST_DET WHERE TASK_LIST_ID={0} AND ITEM_ORDER={1}", TaskListId, ItemOrder), ConnectionString)
            Catch ex As Exception
                Dim ErrorDesc As String = String.Format("DataAccess.TaskList.DeleteItem: Imposible eliminar un elemento de la lista de tareas -> {0}", ex.Message)
                Console.WriteLine(ErrorDesc)
                Throw New Exception(ErrorDesc)
            End Try
        End Function

        ''' <summary>
        ''' Looks an item up by list id and ITEM_ORDER. It returns Nothing when the table is Nothing
        ''' or has no rows. When several rows match, only the first is mapped.
        ''' </summary>
        Public Function GetTaskListItem(ByVal TaskList_id As Integer, ByVal Item_Order As Integer) As CLS_TaskItemInfo
            Dim TaskDetail As CLS_TaskItemInfo = Nothing
            Dim dt As DataTable
            Try

                dt = SqlHelper.ExecuteDatatable(String.Format("SELECT [TASK_LIST_ID],[ITEM_ID],[ITEM_DESC],[ITEM_TYPE_ID],[ITEM_PARAM],[ITEM_ORDER]," &
                                                        "[ITEM_NEXT_SUCC],[ITEM_NEXT_FAIL],[ENABLED_STATUS],[EXECUTION_STATUS],[LAST_EXECUTION],[INPUT_VARIABLES]," &
                                                        "[OUTPUT_VARIABLES] FROM TASK_LIST_DET WHERE TASK_LIST_ID={0} AND ITEM_ORDER={1}", TaskList_id, Item_Order), ConnectionString)

                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' A mapping failure inside the overload is wrapped there and then wrapped
                        ' again by this method's Catch. The message therefore carries the
                        ' "GetTaskListItem: No es posible..." prefix twice.
                        TaskDetail = GetTaskListItem(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim ErrorDesc As String = String.Format("DataAccess.TaskListDet.GetTaskListItem: No es posible obtener el item de lista de tareas -> {0}", ex.Message)
                Console.WriteLine(ErrorDesc)
                Throw New Exception(ErrorDesc)
            End Try
            Return TaskDetail
        End Function

        ''' <summary>
        ''' Converts one DataRow into a new CLS_TaskItemInfo. FindBy and the lookup overload both
        ''' rely on this mapping, so a column added to their SELECT lists must also be read here to
        ''' reach the object.
        ''' </summary>
        Public Function GetTaskListItem(ByVal Row As DataRow) As CLS_TaskItemInfo
            Try
                If Not Row Is Nothing Then
                    Dim TaskDetail As New CLS_TaskItemInfo
                    With TaskDetail
                        ' Integer and date columns are read only when not DBNull. A null column
                        ' therefore leaves the value a new CLS_TaskItemInfo already holds, instead
                        ' of failing in CInt or CDate.
                        If Not IsDBNull(Row("TASK_LIST_ID")) Then
                            .TaskListId = CInt(Row("TASK_LIST_ID"))
                        End If
                        If Not IsDBNull(Row("ITEM_ID")) Then
                            .ItemId = CInt(Row("ITEM_ID"))
                        End If
                        ' Text columns are not null-checked because DBNull.ToString returns an
                        ' empty string. Trim then removes padding, so a stored "Copy  " becomes
                        ' "Copy".
                        .ItemDescription = Row("ITEM_DESC").ToString.Trim
                        If Not IsDBNull(Row("ITEM_TYPE_ID")) Then
                            .ItemTypeId = CInt(Row("ITEM_TYPE_ID"))
                        End If
                        .ItemParam = Row("ITEM_PARAM").ToString.Trim
                        If Not IsDBNull(Row("ITEM_ORDER")) Then
                            .ItemOrder = CInt(Row("ITEM_ORDER"))
                        End If
                        If Not IsDBNull(Row("ITEM_NEXT_SUCC")) Then
                            .NextItemSucc = CInt(Row("ITEM_NEXT_SUCC"))
                        End If
                        If Not IsDBNull(Row("ITEM_NEXT_FAIL")) Then
                            .NextItemFail = CInt(Row("ITEM_NEXT_FAIL"))
                        End If
                        If Not IsDBNull(Row("ENABLED_STATUS")) Then
                            .EnabledStatus = CInt(Row("ENABLED_STATUS"))
                        End If
                        If Not IsDBNull(Row("EXECUTION_STATUS")) Then
                            .ExecutionStatus = CInt(Row("EXECUTION_STATUS"))
                        End If
                        If Not IsDBNull(Row("LAST_EXECUTION")) Then
                            .LastExecution = CDate(Row("LAST_EXECUTION"))
                        End If
                        .InputVariables = Row("INPUT_VARIABLES").ToString.Trim
                        .OutputVariables = Row("OUTPUT_VARIABLES").ToString.Trim
                    End With
                    Return TaskDetail
                Else
                    ' Reached only when the caller passes Nothing. The Catch below rewraps it with
                    ' the method prefix.
                    Throw New Exception("No existe registro con el identificador especificado..")
                End If
            Catch ex As Exception
                Dim ErrorDesc As String = String.Format("DataAccess.TaskListDet.GetTaskListItem: No es posible obtener el item de lista de tareas -> {0}", ex.Message)
                Console.WriteLine(ErrorDesc)
                Throw New Exception(ErrorDesc)
            End Try
        End Function

        ''' <summary>
        ''' Builds a WHERE clause from every field of the probe object that differs from a freshly
        ''' constructed CLS_TaskItemInfo. Because of this, a field cannot be searched for the value
        ''' it has by default.
        ''' </summary>
        Public Function FindBy(ByVal TaskItem As CLS_TaskItemInfo) As List(Of CLS_TaskItemInfo)
            Dim sql As String
            Dim TaskItem0 As CLS_TaskItemInfo
            Dim dt As DataTable
            Dim Items As List(Of CLS_TaskItemInfo) = Nothing
            Try
                If TaskItem IsNot Nothing Then
                    ' A new CLS_TaskItemInfo supplies the default values. A field equal to its
                    ' default counts as "not filtered".
                    TaskItem0 = New CLS_TaskItemInfo
                    sql = String.Empty
                    If TaskItem.EnabledStatus <> TaskItem0.EnabledStatus Then
                        ' Each filter prefixes AND only when earlier filters already produced
                        ' text. This keeps the clause well formed regardless of which subset of
                        ' fields is set.
                        If sql.Trim = String.Empty Then
                            sql &= String.Format(" ENABLED_STATUS={0}", TaskItem.EnabledStatus)
                        Else
                            sql &= String.Format(" AND ENABLED_STATUS={0}", TaskItem.EnabledStatus)
                        End If
                    End If
                    ' Text filters compare ignoring case and match as substrings through LIKE
                    ' '%value%'. For example, a description of "copy" also selects "Daily copy
                    ' job".
                    If String.Compare(TaskItem.ItemDescription, TaskItem0.ItemDescription, True) <> 0 Then
                        If sql.Trim = String.Empty Then
                            sql &= String.Format(" ITEM_DESC like '%{0}%'", sqlEscape(TaskItem.ItemDescription))
                        Else
                            sql &= String.Format(" AND ITEM_DESC like '%{0}%'", sqlEscape(TaskItem.ItemDescription))
                        End If
                    End If
                    If TaskItem.ItemId <> TaskItem0.ItemId Then
                        If sql.Trim = String.Empty Then
                            sql &= " ITEM_ID=" & CStr(TaskItem.ItemId)
                        Else
                            sql &= " AND ITEM_ID=" & CStr(TaskItem.ItemId)
                        End If
                    End If
                    If TaskItem.ItemOrder <> TaskItem0.ItemOrder Then
                        If sql.Trim = String.Empty Then
                            sql &= " ITEM_ORDER=" & CStr(TaskItem.ItemOrder)
                        Else
                            sql &= " AND ITEM_ORDER=" & CStr(TaskItem.ItemOrder)
                        End If
                    End If
                    If TaskItem.NextItemFail <> TaskItem0.NextItemFail Then
                        If sql.Trim = String.Empty Then
                            sql &= " ITEM_NEXT_FAIL=" & CStr(TaskItem.NextItemFail)
                        Else
                            sql &= " AND ITEM_NEXT_FAIL=" & CStr(TaskItem.NextItemFail)
                        End If
                    End If
                    If TaskItem.NextItemSucc <> TaskItem0.NextItemSucc Then
                        If sql.Trim = String.Empty Then
                            sql &= " ITEM_NEXT_SUCC=" & CStr(TaskItem.NextItemSucc)
                        Else
                            sql &= " AND ITEM_NEXT_SUCC=" & CStr(TaskItem.NextItemSucc)
                        End If
                    End If
                    If TaskItem.ItemTypeId <> TaskItem0.ItemTypeId Then
                        If sql.Trim = String.Empty Then
                            sql &= " ITEM_TYPE_ID=" & CStr(TaskItem.ItemTypeId)
                        Else
                            sql &= " AND ITEM_TYPE_ID=" & CStr(TaskItem.ItemTypeId)
                        End If
                    End If
                    If String.Compare(TaskItem.OutputVariables, TaskItem0.OutputVariables, True) <> 0 Then
                        If sql.Trim = String.Empty Then
                            sql &= String.Format(" OUTPUT_VARIABLES like '%{0}%'", sqlEscape(TaskItem.OutputVariables))
                        Else
                            sql &= String.Format(" AND OUTPUT_VARIABLES like '%{0}%'", sqlEscape(TaskItem.OutputVariables))
                        End If
                    End If
                    If String.Compare(TaskItem.InputVariables, TaskItem0.InputVariables, True) <> 0 Then
                        If sql.Trim = String.Empty Then
                            sql &= String.Format(" INPUT_VARIABLES like '%{0}%'", sqlEscape(TaskItem.InputVariables))
                        Else
                            sql &= String.Format(" AND INPUT_VARIABLES like '%{0}%'", sqlEscape(TaskItem.InputVariables))
                        End If
                    End If
                    If String.Compare(TaskItem.ItemParam, TaskItem0.ItemParam, True) <> 0 Then
                        If sql.Trim = String.Empty Then
                            sql &= String.Format(" ITEM_PARAM like '%{0}%'", sqlEscape(TaskItem.ItemParam))
                        Else
                            sql &= String.Format(" AND ITEM_PARAM like '%{0}%'", sqlEscape(TaskItem.ItemParam))
                        End If
                    End If
                    If TaskItem.ExecutionStatus <> TaskItem0.ExecutionStatus Then
                        If sql.Trim = String.Empty Then
                            sql &= " EXECUTION_STATUS=" & CStr(TaskItem.ExecutionStatus)
                        Else
                            sql &= " AND EXECUTION_STATUS=" & CStr(TaskItem.ExecutionStatus)
                        End If
                    End If
                    ' For a probe with ItemTypeId 2 and TaskListId 5, both differing from their
                    ' defaults, sql becomes " ITEM_TYPE_ID=2 AND TASK_LIST_ID=5". The order comes
                    ' from the sequence of checks above.
                    If TaskItem.TaskListId <> TaskItem0.TaskListId Then
                        If sql.Trim = String.Empty Then
                            sql &= " TASK_LIST_ID=" & CStr(TaskItem.TaskListId)
                        Else
                            sql &= " AND TASK_LIST_ID=" & CStr(TaskItem.TaskListId)
                        End If
                    End If

                    ' With no differing fields, no WHERE is added and the query returns every row
                    ' of the view.
                    If sql.Trim <> String.Empty Then
                        sql = "WHERE " & sql
                    End If
                    ' This reads from the view VW_TASK_LIST_DET, while the other methods use the
                    ' table TASK_LIST_DET. The view must expose the same column names for the
                    ' mapping to work.
                    dt = SqlHelper.ExecuteDatatable(String.Format("SELECT [TASK_LIST_ID],[ITEM_ID],[ITEM_DESC],[ITEM_TYPE_ID],[ITEM_PARAM],[ITEM_ORDER]," &
                                                        "[ITEM_NEXT_SUCC],[ITEM_NEXT_FAIL],[ENABLED_STATUS],[EXECUTION_STATUS],[LAST_EXECUTION],[INPUT_VARIABLES]," &
                                                        "[OUTPUT_VARIABLES] FROM VW_TASK_LIST_DET {0}", sql), ConnectionString)
                    ' When nothing matches, Items stays Nothing rather than becoming an empty
                    ' list, so callers must test for Nothing before iterating.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Items = New List(Of CLS_TaskItemInfo)
                        For Each row As DataRow In dt.Rows
                            Items.Add(GetTaskListItem(row))
                        Next
                    End If
                Else
                    Throw New Exception("Error al buscar elemento: Parámetro vacío")
                End If
            Catch ex As Exception
                Dim ErrorDesc As String = String.Format("DataAccess.TaskLIst.FindBy: Imposible buscar elemento de lista de tarea -> {0}", ex.Message)
                Console.WriteLine(ErrorDesc)
                Throw New Exception(ErrorDesc)
            End Try
            Return Items
        End Function

        ''' <summary>
        ''' Removes all items of one task list in a single statement.
        ''' </summary>
        Public Function ClearItems(ByVal TaskListId As Integer) As Boolean
            Try
                ' The table name is filled in through placeholder {0}. The method returns True
                ' whenever the statement runs without error, including when no rows were deleted.
                SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM {0} WHERE TASK_LIST_ID={1}", "TASK_LIST_DET", TaskListId), ConnectionString)
                Return True
            Catch ex As Exception
                Dim ErrorDesc As String = String.Format("DataAccess.TaskList.ClearItems: Imposible eliminar un elemento de la lista de tareas -> {0}", ex.Message)
                Console.WriteLine(ErrorDesc)
                Throw New Exception(ErrorDesc)
            End Try
        End Function 'ClearItems

    End Class
End Namespace
