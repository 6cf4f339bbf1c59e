' Reads and writes integrator configuration records stored in the "eIntegratorConfig" book, and
' exposes a short header report over them. Every public method first resolves the physical header
' table through CLS_MAESTRA, or hands the book name to Functions, and then works against the
' ConnectionString shared by the instance. Reads go through FillFromDR, which maps one DataRow
' into a CLS_IntegratorConfig_Info. The Pages and Subsets of that object are then loaded by the
' integrator's Key, using page and subset data-access objects given the same connection string.
' Writes turn the entity into CLS_FieldValues lists through AddHeaderData, or build a smaller
' list, and pass them to InsertinBook or UpdateinBook; a delete is an update that negates the Id.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text

Namespace eBOOK.DataLayer.InternalBooks

    ''' <summary>
    ''' Data-access class for integrator configurations; each instance holds its own connection
    ''' string, which it passes on to every helper object it creates.
    ''' </summary>
    Public Class CLS_IntegratorConfig_DAL
        ''' <summary>
        ''' Logical book name, used both to look up the physical header table and as the target of
        ''' the insert and update calls.
        ''' </summary>
        Public Const BookName As String = "eIntegratorConfig"

        ''' <summary>
        ''' Set by the constructor when a global system connection string exists; callers may
        ''' overwrite it before calling any method, because each method reads it at call time.
        ''' </summary>
        Public Property ConnectionString As String

        ''' <summary>
        ''' When there is no global config, or its connection string is empty, ConnectionString
        ''' stays Nothing until a caller assigns it.
        ''' </summary>
        Public Sub New()
            ' Si existe una configuración global, se utiliza como predeterminada
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub
        ''' <summary>
        ''' Obtiene la configuración de un integrador dado su Id
        ''' </summary>
        ''' <param name="Id">Identificador del integrador</param>
        ''' <returns></returns>
        Public Function GetIntegratorConfig(Id As Integer) As CLS_IntegratorConfig_Info
            Try
                Dim tableName As String
                Dim itemTable As DataTable
                Dim item As CLS_IntegratorConfig_Info

                ' The table name is resolved on every call and not cached, so each read makes one
                ' extra lookup through CLS_MAESTRA before the real query.
                tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                If String.IsNullOrWhiteSpace(tableName) Then Throw New Exception(String.Format(ModMessages.ERROR_GETTABLENAME, BookName))

                ' The numeric Id is formatted straight into the query template, with the table
                ' name as placeholder 0 and the Id as placeholder 1.
                itemTable = SqlHelper.ExecuteDatatable(String.Format(ModQueries.IntegratorConfig_GetById, tableName, Id), ConnectionString)
                If itemTable IsNot Nothing AndAlso itemTable.Rows.Count > 0 Then
                    ' Only the first row is used; if the query returns several rows, the rest are
                    ' ignored.
                    item = FillFromDR(itemTable.Rows(0))

                    ' Child pages and subsets are linked by the configuration Key, not the Id, so
                    ' they depend on FillFromDR having filled Key from a non-null column.
                    item.Pages = (New CLS_IntegratorPage_DAL With {.ConnectionString = ConnectionString}).GetPages(item.Key)
                    item.Subsets = (New CLS_IntegratorSubset_DAL With {.ConnectionString = ConnectionString}).GetSubsets(item.Key)

                    Return item
                Else
                    ' A missing record gives Nothing rather than an exception, so callers must
                    ' check the result before using it.
                    Return Nothing
                End If
            Catch ex As Exception
                ' Every failure inside the Try, including the table-name exception thrown above,
                ' is rethrown as a new Exception that carries only the original message text
                ' inside ERROR_QUERY.
                Throw New Exception(String.Format(ModMessages.ERROR_QUERY, ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Obtiene la configuración de un integrador dado su Clave de configuración
        ''' </summary>
        ''' <param name="ConfigurationKey">Clave del integrador</param>
        ''' <returns></returns>
        Public Function GetIntegratorConfig(ConfigurationKey As String) As CLS_IntegratorConfig_Info
            Try
                Dim tableName As String
                Dim itemTable As DataTable
                Dim item As CLS_IntegratorConfig_Info

                tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                If String.IsNullOrWhiteSpace(tableName) Then Throw New Exception(String.Format(ModMessages.ERROR_GETTABLENAME, BookName))

                ' A Nothing key is treated as an empty string, and each single quote is doubled
                ' before the key is formatted into the SQL text; for example, a'b becomes a''b.
                itemTable = SqlHelper.ExecuteDatatable(String.Format(ModQueries.IntegratorConfig_GetByConfigurationKey, tableName, If(ConfigurationKey, String.Empty).Replace("'", "''")), ConnectionString)
                If itemTable IsNot Nothing AndAlso itemTable.Rows.Count > 0 Then
                    item = FillFromDR(itemTable.Rows(0))

                    item.Pages = (New CLS_IntegratorPage_DAL With {.ConnectionString = ConnectionString}).GetPages(item.Key)
                    item.Subsets = (New CLS_IntegratorSubset_DAL With {.ConnectionString = ConnectionString}).GetSubsets(item.Key)

                    Return item
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception(String.Format(ModMessages.ERROR_QUERY, ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Obtiene el Id de un integrador a partir de su Clave
        ''' </summary>
        ''' <param name="ConfigurationKey">Clave del integrador</param>
        ''' <returns></returns>
        Public Function GetId(ConfigurationKey As String) As Integer
            Try
                Dim tableName As String
                Dim itemTable As DataTable

                tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                If String.IsNullOrWhiteSpace(tableName) Then Throw New Exception(String.Format(ModMessages.ERROR_GETTABLENAME, BookName))

                ' Uses the same quoting rule as the key-based GetIntegratorConfig, but the query
                ' template returns only the Id column.
                itemTable = SqlHelper.ExecuteDatatable(String.Format(ModQueries.IntegratorConfig_GetIdByConfigurationKey, tableName, If(ConfigurationKey, String.Empty).Replace("'", "''")), ConnectionString)
                If itemTable IsNot Nothing AndAlso itemTable.Rows.Count > 0 Then
                    ' The cell goes through ToString and then CInt, so a non-numeric or DBNull
                    ' value raises an error that is rethrown inside ERROR_SCALAR.
                    Return CInt(itemTable.Rows(0)(ModFields.IntegratorConfig_Id).ToString)
                Else
                    ' In a function that returns Integer, Return Nothing yields 0, so callers
                    ' cannot tell a missing key from a stored Id of 0.
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception(String.Format(ModMessages.ERROR_SCALAR, ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Builds an entity from a header row; every column read without a Contains check must
        ''' exist in the row's table, because indexing a DataRow by a missing column name throws.
        ''' </summary>
        Private Function FillFromDR(Row As DataRow) As CLS_IntegratorConfig_Info
            Try
                ' The read methods above always pass a real row, so this Nothing result only
                ' matters to other callers.
                If Row Is Nothing Then Return Nothing

                Dim item As New CLS_IntegratorConfig_Info

                With item
                    ' Each property is assigned only when its column is not DBNull, so a null
                    ' column leaves the property at its default value; assignments rely on
                    ' implicit conversion from Object.
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_Id)) Then
                        item.Id = Row(ModFields.IntegratorConfig_Id)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_Key)) Then
                        item.Key = Row(ModFields.IntegratorConfig_Key)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_Name)) Then
                        item.Name = Row(ModFields.IntegratorConfig_Name)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_Description)) Then
                        item.Description = Row(ModFields.IntegratorConfig_Description)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_ShowEmailButton)) Then
                        item.ShowEmailButton = Row(ModFields.IntegratorConfig_ShowEmailButton)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_SummaryTypeNum)) Then
                        item.SummaryTypeNum = Row(ModFields.IntegratorConfig_SummaryTypeNum)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_UseSchedule)) Then
                        item.UseSchedule = Row(ModFields.IntegratorConfig_UseSchedule)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_BookName)) Then
                        item.BookName = Row(ModFields.IntegratorConfig_BookName)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_ViewKey)) Then
                        item.ViewKey = Row(ModFields.IntegratorConfig_ViewKey)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_ScheduleKey)) Then
                        item.ScheduleKey = Row(ModFields.IntegratorConfig_ScheduleKey)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_AddProcessId)) Then
                        item.AddProcessId = Row(ModFields.IntegratorConfig_AddProcessId)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_EditProcessId)) Then
                        item.EditProcessId = Row(ModFields.IntegratorConfig_EditProcessId)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_DeleteProcessId)) Then
                        item.DeleteProcessId = Row(ModFields.IntegratorConfig_DeleteProcessId)
                    End If
                    If Not IsDBNull(Row(ModFields.IntegratorConfig_RefreshDataTime)) Then
                        item.RefreshDataTime = Row(ModFields.IntegratorConfig_RefreshDataTime)
                    End If
                    ' This column alone is checked for existence, so rows from tables without it
                    ' still load, with AllowUsercustomization left at its default.
                    If Row.Table.Columns.Contains(ModFields.IntegratorConfig_AllowUsercustomization) Then
                        If Not IsDBNull(Row(ModFields.IntegratorConfig_AllowUsercustomization)) Then
                            item.AllowUsercustomization = Row(ModFields.IntegratorConfig_AllowUsercustomization)
                        End If
                    End If
                End With

                Return item
            Catch ex As Exception
                Throw New Exception(String.Format(ModMessages.ERROR_FILLFROMDR, ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Inserta la configuración de un integrador en la base de datos
        ''' </summary>
        ''' <param name="EntityObject">Entidad</param>
        ''' <returns>Id del registro creado</returns>
        Public Function Insert(EntityObject As CLS_IntegratorConfig_Info) As Integer
            Try
                If EntityObject IsNot Nothing Then
                    ' The full field list from AddHeaderData is sent, and the result of
                    ' InsertinBook is returned unchanged.
                    Return Functions.InsertinBook(BookName, AddHeaderData(EntityObject), Nothing, ConnectionString)
                Else
                    Throw New Exception(ModMessages.ERROR_NOTHING)
                End If
            Catch ex As Exception
                Dim Errormsg As String = String.Format(ModMessages.ERROR_ADD, ex.Message)
                ' Insert, Update, Delete and GetSimpleReport write the wrapped message to the
                ' console before rethrowing; the read and fill methods do not.
                Console.WriteLine(Errormsg)
                Throw New Exception(Errormsg)
            End Try
        End Function
        ''' <summary>
        ''' Actualiza la configuración de un integrador en la base de datos
        ''' </summary>
        ''' <param name="EntityObject">Entidad</param>
        ''' <returns>Número de registros editados</returns>
        Public Function Update(EntityObject As CLS_IntegratorConfig_Info) As Integer
            Try
                If EntityObject IsNot Nothing Then
                    ' Every header field from AddHeaderData is written, so properties the caller
                    ' left unset overwrite the stored values. The row is chosen by
                    ' EntityObject.Id.
                    Return Functions.UpdateinBook(BookName, AddHeaderData(EntityObject), Nothing, EntityObject.Id, ConnectionString)
                Else
                    Throw New Exception(ModMessages.ERROR_NOTHING)
                End If
            Catch ex As Exception
                Dim errormsg As String = String.Format(ModMessages.ERROR_UPDATE, ex.Message)
                Console.WriteLine(errormsg)
                Throw New Exception(errormsg)
            End Try
        End Function
        ''' <summary>
        ''' Elimina un integrador de la base de datos
        ''' </summary>
        ''' <param name="ConfigurationKey">Clave de configuración del integrador a eliminar</param>
        ''' <returns>Número de registros eliminados</returns>
        Public Function Delete(ConfigurationKey As String) As Integer
            ' When no configuration matches the key, no update runs, and the function reaches its
            ' end and returns the Integer default of 0.
            Try
                ' Obtiene la configuración en base a su clave
                Dim CurrentItem As CLS_IntegratorConfig_Info = GetIntegratorConfig(ConfigurationKey)

                ' Obtiene su identificador
                If CurrentItem IsNot Nothing Then
                    ' The delete is a soft delete: only the Id column is written, set to its
                    ' negative through an update of the current row. For example, Id 42 is stored
                    ' as -42.
                    Dim dataItems As New List(Of CLS_FieldValues)

                    ' Elimina el integrador usando Id negativo
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_Id, CStr(-CurrentItem.Id), FieldType.Numero))
                    ' Actualización del registro
                    Return Functions.UpdateinBook(BookName, dataItems, Nothing, CurrentItem.Id, ConnectionString)
                End If
            Catch ex As Exception
                ' Errors from the lookup inside GetIntegratorConfig arrive here already wrapped in
                ' ERROR_QUERY, so the final message nests both formats.
                Dim errormsg As String = String.Format(ModMessages.ERROR_DELETEBYKEY, ex.Message)
                Console.WriteLine(errormsg)
                Throw New Exception(errormsg)
            End Try
        End Function
        ''' <summary>
        ''' Obtiene un listado con los datos a insertar o almacenar en la base de datos
        ''' </summary>
        ''' <param name="EntityObject">Entidad</param>
        ''' <returns>Datos a almacenar</returns>
        Private Function AddHeaderData(EntityObject As CLS_IntegratorConfig_Info) As List(Of CLS_FieldValues)
            Try
                ' The order of the list follows the column order below; each entry pairs a field
                ' name and a value with the FieldType that marks its kind.
                Dim dataItems As New List(Of CLS_FieldValues)
                Dim MinDate As New DateTime(1753, 1, 1)

                With EntityObject
                    ' Key, BookName, ViewKey and ScheduleKey are sent as FieldType.Clave, while
                    ' the free text of Name and Description is sent as FieldType.Texto.
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_Key, EntityObject.Key, FieldType.Clave))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_Name, EntityObject.Name, FieldType.Texto))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_Description, EntityObject.Description, FieldType.Texto))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_ShowEmailButton, EntityObject.ShowEmailButton, FieldType.SiNo))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_SummaryTypeNum, EntityObject.SummaryTypeNum, FieldType.SiNo))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_UseSchedule, EntityObject.UseSchedule, FieldType.SiNo))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_BookName, EntityObject.BookName, FieldType.Clave))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_ViewKey, EntityObject.ViewKey, FieldType.Clave))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_ScheduleKey, EntityObject.ScheduleKey, FieldType.Clave))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_AddProcessId, EntityObject.AddProcessId, FieldType.Numero))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_EditProcessId, EntityObject.EditProcessId, FieldType.Numero))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_DeleteProcessId, EntityObject.DeleteProcessId, FieldType.Numero))
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_RefreshDataTime, EntityObject.RefreshDataTime, FieldType.Numero))
                    ' AllowUsercustomization is always sent, even though FillFromDR treats the
                    ' column as optional when reading.
                    dataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_AllowUsercustomization, EntityObject.AllowUsercustomization, FieldType.SiNo))
                End With

                Return dataItems
            Catch ex As Exception
                Throw New Exception(String.Format(ModMessages.ERROR_ADDHEADERDATA, ex.Message))
            End Try
        End Function
        ''' <summary>
        ''' Obtiene los encabezados de las entidades
        ''' </summary>
        ''' <returns></returns>
        Public Function GetSimpleReport() As DataTable
            Try
                Dim TableName As String

                TableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(TableName) Then
                    Dim sqlCommand As New StringBuilder

                    ' The query is assembled from four template lines: a top filter keyed on the
                    ' Id field, the Key, Name and Description columns, the resolved table, and
                    ' ordering by Id.
                    sqlCommand.AppendLine(String.Format(ModQueries.HeaderReport_TopFilter, ModFields.IntegratorConfig_Id))
                    sqlCommand.AppendLine(String.Format(ModQueries.HeaderReport_SelectFields, ModFields.IntegratorConfig_Key, ModFields.IntegratorConfig_Name, ModFields.IntegratorConfig_Description))
                    sqlCommand.AppendLine(String.Format(ModQueries.HeaderReport_FromTable, TableName))
                    sqlCommand.AppendLine(String.Format(ModQueries.HeaderReport_OrderBy, ModFields.IntegratorConfig_Id))

                    Return SqlHelper.ExecuteDatatable(sqlCommand.ToString, ConnectionString)
                Else
                    ' An empty table name raises NO_ENTITYCHANGED, which the Catch below then
                    ' wraps inside ERROR_GETHEADERREPORT.
                    Throw New Exception(String.Format(ModMessages.NO_ENTITYCHANGED, BookName))
                End If
            Catch ex As Exception
                Dim errormsg As String = String.Format(ModMessages.ERROR_GETHEADERREPORT, ex.Message)
                Console.WriteLine(errormsg)

                Throw New Exception(errormsg)
            End Try
        End Function
        ''' <summary>
        ''' Edita los registros que corresponden a los identificadores de los procesos
        ''' </summary>
        ''' <param name="EntityObject"></param>
        ''' <returns></returns>
        Public Function SaveBindingProcessButtons(EntityObject As CLS_IntegratorConfig_Info) As Integer
            Try
                If EntityObject IsNot Nothing Then
                    ' An Id of zero or below, which includes the negated Ids written by Delete,
                    ' returns 0 without touching the database.
                    If EntityObject.Id <= 0 Then Return 0

                    Dim DataItems As New List(Of CLS_FieldValues)

                    With EntityObject
                        ' Only the three process-id columns are written, each converted to a
                        ' string with CStr, so the other header fields stay as they are.
                        DataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_AddProcessId, CStr(.AddProcessId), FieldType.Numero))
                        DataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_EditProcessId, CStr(.EditProcessId), FieldType.Numero))
                        DataItems.Add(New CLS_FieldValues(ModFields.IntegratorConfig_DeleteProcessId, CStr(.DeleteProcessId), FieldType.Numero))
                    End With

                    ' The row is matched by EntityObject.Id, and the value returned by
                    ' UpdateinBook is passed through unchanged.
                    Return Functions.UpdateinBook(BookName, DataItems, Nothing, EntityObject.Id, ConnectionString)
                Else
                    Throw New Exception(ModMessages.ERROR_NOTHING)
                End If
            Catch ex As Exception
                Throw New Exception(String.Format(ModMessages.ERROR_UPDATECOLUMNWHERE, ex.Message))
            End Try
        End Function
    End Class

End Namespace
