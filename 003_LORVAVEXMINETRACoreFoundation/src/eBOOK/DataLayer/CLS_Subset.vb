' Reads and writes subset configurations for the book named by BookName. Each subset is a header
' row in one table and its process rows are in a detail table. Both table names are resolved at
' each call through CLS_MAESTRA, using the shared ConnectionString. Lookups by id or code map the
' first header row into a CLS_SubsetInfo, then fill its Processes from detail rows with the same
' id_subset. Insert and Update flatten the object into CLS_FieldValues lists, one for the header
' and one per process, and hand them to Functions with the book name. Delete only marks a header
' with Estado -1, so it drops out of FindBy, which lists estado 1 rows, but still shows in the
' help tables and the id and code lookups.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA

Namespace eBook.DataLayer
    Public Class CLS_Subset
        ''' <summary>
        ''' Book name given to CLS_MAESTRA and Functions. Every table lookup, insert and update in
        ''' this class is keyed by it, so changing it points all methods at a different book.
        ''' </summary>
        Public Const BookName As String = "SubSet"

        ''' <summary>
        ''' Used for every query and for each CLS_MAESTRA created here. It must be assigned before
        ''' any other member is called when no global configuration supplies it.
        ''' </summary>
        Public Property ConnectionString As String
        ''' <summary>
        ''' Copies the connection string only when the global configuration exists and its string is
        ''' not empty. Otherwise ConnectionString stays Nothing until the caller sets it.
        ''' </summary>
        Public Sub New()
            'SI LA CONFIGURACION ES GLOBAL
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub
        ''' <summary>
        ''' Returns Nothing when no header row has this id, and uses only the first row if several
        ''' match. No estado filter is applied, so a soft-deleted subset is still returned. Throws
        ''' when the header table name is empty, and lets GetSubsetProcessList throw when the detail
        ''' table is missing, so a subset that is found always comes back with its Processes loaded.
        ''' </summary>
        Public Function GetSubSetConfiguration(ByVal Id As Integer) As CLS_SubsetInfo
            Dim SubSet As CLS_SubsetInfo = Nothing
            Dim dt As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(CLS_Subset.BookName)
            If Not String.IsNullOrEmpty(dt) Then
                ' Id is an Integer, so it is formatted straight into the SQL as a numeric literal;
                ' for example, Id 7 gives where id_subset =7.
                Dim _dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from {0} where id_subset ={1}", dt, Id), ConnectionString)
                If _dt IsNot Nothing Then
                    If _dt.Rows.Count > 0 Then
                        ' Maps through the DataRow overload, which sets the Id that the process
                        ' lookup below depends on.
                        SubSet = GetSubSetConfiguration(_dt.Rows(0))
                        If SubSet IsNot Nothing Then
                            SubSet.Processes = GetSubsetProcessList(SubSet.Id)
                        End If
                    End If
                End If
            Else
                Throw New Exception("No tiene una tabla de sugbset definida")
            End If
            Return SubSet
        End Function
        ''' <summary>
        ''' Same flow as the id overload, but matches cod_subset exactly.
        ''' </summary>
        Public Function GetSubSetConfiguration(ByVal Code As String) As CLS_SubsetInfo
            Dim SubSet As CLS_SubsetInfo = Nothing
            Dim dt As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(CLS_Subset.BookName)
            If Not String.IsNullOrEmpty(dt) Then
                ' A Nothing code becomes an empty string, and each single quote is doubled to keep
                ' the literal intact; for example, AB'C is sent as 'AB''C'.
                Dim _dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from {0} where cod_subset='{1}'", dt, If(Code, "").Replace("'", "''")), ConnectionString)
                If _dt IsNot Nothing Then
                    If _dt.Rows.Count > 0 Then
                        SubSet = GetSubSetConfiguration(_dt.Rows(0))
                        If SubSet IsNot Nothing Then
                            SubSet.Processes = GetSubsetProcessList(SubSet.Id)
                        End If
                    End If
                End If
            Else
                Throw New Exception("No tiene una tabla de sugbset definida")
            End If
            Return SubSet
        End Function

        ''' <summary>
        ''' Builds one CLS_SubsetProcessInfo per detail row with the given id_subset, in the order
        ''' the database returns them. Gives an empty list, not Nothing, when there are no rows, and
        ''' throws only when the detail table name is empty.
        ''' </summary>
        Public Function GetSubsetProcessList(ByVal SubsetId As Integer) As List(Of CLS_SubsetProcessInfo)
            ' Process rows live in the detail table of the same book and are linked to their
            ' header through id_subset.
            Dim dt As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetDetailTableName(CLS_Subset.BookName)
            If Not String.IsNullOrEmpty(dt) Then
                Dim _dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from {0} where id_subset ={1}", dt, SubsetId), ConnectionString)
                Dim Processes As New List(Of CLS_SubsetProcessInfo)
                If _dt IsNot Nothing Then
                    If _dt.Rows.Count > 0 Then
                        For Each row As DataRow In _dt.Rows
                            Processes.Add(GetSubsetProcessConfiguration(row))
                        Next
                    End If
                End If
                Return Processes
            Else
                Throw New Exception("No hay tabla detalles definida para el subset")
            End If
        End Function

        ''' <summary>
        ''' Maps one detail row: directorio and proceso are trimmed, and parametros is upper-cased
        ''' but not trimmed. Each flag becomes True only when its column is non-null and equals 1;
        ''' null, 0 or any other number leaves the flag as the new instance has it.
        ''' </summary>
        Public Function GetSubsetProcessConfiguration(ByVal Row As DataRow) As CLS_SubsetProcessInfo
            If (Row Is Nothing) Then
                Throw New Exception("Nose ha especificado el row destino")
            End If
            Dim ProcessInfo As New CLS_SubsetProcessInfo
            With ProcessInfo
                .FullPath = Row("directorio").ToString.Trim
                .ProcessName = Row("proceso").ToString.Trim
                .Parameters = Row("parametros").ToString.ToUpper
                ' The null check must come first, because comparing a DBNull with 1 in a
                ' late-bound comparison throws.
                If Not IsDBNull(Row("actualiza_encabezado")) Then
                    If Row("actualiza_encabezado") = 1 Then
                        .UpdateAfterExecution = True
                    End If
                End If
                If Not IsDBNull(Row("ver_flujo")) Then
                    If Row("ver_flujo") = 1 Then
                        .Visible = True
                    End If
                End If
            End With
            Return ProcessInfo
        End Function
        ''' <summary>
        ''' Maps one header row into a CLS_SubsetInfo without touching Processes, which the id and
        ''' code lookups fill afterwards. Every column named here must exist in the row, or the
        ''' indexer throws. Numeric columns are copied only when non-null, so a null leaves the
        ''' property at the new instance's value.
        ''' </summary>
        Public Function GetSubSetConfiguration(ByVal Row As DataRow) As CLS_SubsetInfo

            If (Row Is Nothing) Then
                Throw New Exception("Nose ha especificado el row destino")
            End If
            Dim SubSet As New CLS_SubsetInfo
            With SubSet
                If Not IsDBNull(Row("id_subset")) Then
                    .Id = CInt(Row("id_subset"))
                End If
                ' ToString on a DBNull gives an empty string, so a null code or title arrives as
                ' empty text rather than Nothing.
                .Code = Row("cod_subset").ToString.Trim
                .Title = Row("titulo").ToString.Trim

                If Not IsDBNull(Row("source_id_type")) Then
                    .SourceType = CInt(Row("source_id_type"))
                End If

                If Not IsDBNull(Row("source_id")) Then
                    .SourceId = CInt(Row("source_id"))
                End If
                If Not IsDBNull(Row("id_filter")) Then
                    .FilterId = CInt(Row("id_filter"))
                End If
                'editar campo
                If Not IsDBNull(Row("editar_campo")) Then
                    ' Flag columns hold 1 for true. Insert and Update write the same 1/0 encoding
                    ' back, so editar_campo round-trips to AllowNew.
                    If Row("editar_campo") = 1 Then
                        .AllowNew = True
                    End If
                End If
                If Not IsDBNull(Row("editar_consulta")) Then
                    If Row("editar_consulta") = 1 Then
                        .AllowEdit = True
                    End If
                End If


                If Not IsDBNull(Row("visible_excel")) Then
                    If Row("visible_excel") = 1 Then
                        .DisplayExcelButton = True
                    End If
                End If
                If Not IsDBNull(Row("usa_session")) Then
                    If Row("usa_session") = 1 Then
                        .MultiSelect = True
                    End If
                End If

                If Not IsDBNull(Row("id_formasn")) Then
                    .EmailTemplate = CInt(Row("id_formasn"))
                End If

                If Not IsDBNull(Row("visible_correo")) Then
                    If Row("visible_correo") = 1 Then
                        .DisplayEmailButton = True
                    End If
                End If


                If Not IsDBNull(Row("visible_preview")) Then
                    If Row("visible_preview") = 1 Then
                        .DisplayPreviewButton = True
                    End If
                End If

                If Not IsDBNull(Row("solo_lectura")) Then
                    If Row("solo_lectura") = 1 Then
                        .ReadOnly = True
                    End If
                End If

                If Not IsDBNull(Row("permite_borrar")) Then
                    If Row("permite_borrar") = 1 Then
                        .AllowDelete = True
                    End If
                End If

                If Not IsDBNull(Row("permite_edit_in_grid")) Then
                    If Row("permite_edit_in_grid") = 1 Then
                        .AllowEditOnGrid = True
                    End If
                End If

                If Not IsDBNull(Row("id_ciclofirmas")) Then
                    .IdCicloDeFirmas = CInt(Row("id_ciclofirmas"))
                End If

                If Not IsDBNull(Row("nivel_abc")) Then
                    .PermisoABC = CInt(Row("nivel_abc"))
                End If

                If Not IsDBNull(Row("genera_archivo")) Then
                    ' Kept as a number here. Insert writes it back unchanged, while Update stores
                    ' any nonzero value as 1; a value of 2 survives an insert but reads back as 1
                    ' after an update.
                    .GenerateFile = CInt(Row("genera_archivo"))
                End If

                If Not IsDBNull(Row("source_id_type_det")) Then
                    .SourceTypeDetail = CInt(Row("source_id_type_det"))
                End If

                If Not IsDBNull(Row("source_id_det")) Then
                    .SourceIdDetail = CInt(Row("source_id_det"))
                End If

                If Not IsDBNull(Row("source_det")) Then
                    If Row("source_det") = 1 Then
                        .SourceDetail = True
                    End If
                End If
                ' Same null-to-empty rule as code and title applies to both relation fields.
                .RelationShipFieldDet = Row("relacion_campo_detalle").ToString.Trim
                .RelationShipFieldEnc = Row("relacion_campo_encabezado").ToString.Trim


            End With
            Return SubSet
        End Function
        ''' <summary>
        ''' Requires a non-null SubsetInfo. cod_subset is marked as the Clave field, booleans are
        ''' written as 1/0, and enum or numeric properties go through CInt. The integer from
        ''' Functions.InsertinBook is returned as is.
        ''' </summary>
        Public Function Insert(ByVal SubsetInfo As CLS_SubsetInfo) As Integer

            If SubsetInfo Is Nothing Then
                Throw New Exception("No se ha especificado la informacion del SubSet")
            End If
            Dim fields As New List(Of CLS_FieldValues)
            With SubsetInfo
                fields.Add(New CLS_FieldValues("cod_subset", .Code, ModEnums.FieldType.Clave))
                fields.Add(New CLS_FieldValues("titulo", .Title, ModEnums.FieldType.Texto))
                ' Written through CInt, matching the CInt the mapper applies when reading
                ' source_id_type back.
                fields.Add(New CLS_FieldValues("source_id_type", CInt(.SourceType), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("source_id", CInt(.SourceId), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("id_filter", CInt(.FilterId), ModEnums.FieldType.Numero))

                'agregados
                fields.Add(New CLS_FieldValues("editar_campo", CInt(IIf(.AllowNew, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("editar_consulta", CInt(IIf(.AllowEdit, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("visible_excel", CInt(IIf(.DisplayExcelButton, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("usa_session", CInt(IIf(.MultiSelect, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("visible_correo", CInt(IIf(.DisplayEmailButton, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("id_formasn", CInt(.EmailTemplate), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("visible_preview", CInt(IIf(.DisplayPreviewButton, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("solo_lectura", CInt(IIf(.ReadOnly, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("permite_borrar", CInt(IIf(.AllowDelete, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("permite_edit_in_grid", CInt(IIf(.AllowEditOnGrid, 1, 0)), ModEnums.FieldType.Numero))

                'agregados
                fields.Add(New CLS_FieldValues("id_ciclofirmas", CInt(.IdCicloDeFirmas), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("nivel_abc", CInt(.PermisoABC), ModEnums.FieldType.Numero))

                fields.Add(New CLS_FieldValues("genera_archivo", CInt(.GenerateFile), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("source_id_type_det", CInt(.SourceTypeDetail), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("source_id_det", CInt(.SourceIdDetail), ModEnums.FieldType.Numero))

                fields.Add(New CLS_FieldValues("source_det", CInt(IIf(.SourceDetail, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("relacion_campo_detalle", .RelationShipFieldDet, ModEnums.FieldType.Texto))
                fields.Add(New CLS_FieldValues("relacion_campo_encabezado", .RelationShipFieldEnc, ModEnums.FieldType.Texto))
            End With

            ' One inner field list per process, in Processes order. A Nothing or empty Processes
            ' sends an empty detail collection rather than Nothing.
            Dim Detalles As New List(Of List(Of CLS_FieldValues))
            If SubsetInfo.Processes IsNot Nothing Then
                If SubsetInfo.Processes.Count > 0 Then
                    For Each Proceso As CLS_SubsetProcessInfo In SubsetInfo.Processes
                        Dim Detalle As New List(Of CLS_FieldValues)
                        With Proceso
                            Detalle.Add(New CLS_FieldValues("proceso", .ProcessName, ModEnums.FieldType.Texto))
                            Detalle.Add(New CLS_FieldValues("directorio", .FullPath, ModEnums.FieldType.Texto))
                            Detalle.Add(New CLS_FieldValues("parametros", .Parameters, ModEnums.FieldType.Texto))
                            Detalle.Add(New CLS_FieldValues("actualiza_encabezado", CInt(IIf(.UpdateAfterExecution, 1, 0)), ModEnums.FieldType.Numero))
                            Detalle.Add(New CLS_FieldValues("ver_flujo", CInt(IIf(.Visible, 1, 0)), ModEnums.FieldType.Numero))
                        End With
                        Detalles.Add(Detalle)
                    Next
                End If
            End If
            Return Functions.InsertinBook(CLS_Subset.BookName, fields, Detalles, ConnectionString)
        End Function
        ''' <summary>
        ''' Builds the same header and detail field lists as Insert. A column added to one should
        ''' also be added to the other and to the DataRow mapper, so reads and writes stay aligned.
        ''' </summary>
        Public Function Update(ByVal SubsetInfo As CLS_SubsetInfo) As Integer
            If SubsetInfo Is Nothing Then
                Throw New Exception("No se ha especificado la informacion del SubSet")
            End If
            Dim fields As New List(Of CLS_FieldValues)
            With SubsetInfo
                fields.Add(New CLS_FieldValues("cod_subset", .Code, ModEnums.FieldType.Clave))
                fields.Add(New CLS_FieldValues("titulo", .Title, ModEnums.FieldType.Texto))
                fields.Add(New CLS_FieldValues("source_id_type", CInt(.SourceType), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("source_id", CInt(.SourceId), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("id_filter", CInt(.FilterId), ModEnums.FieldType.Numero))

                'Agregados
                fields.Add(New CLS_FieldValues("editar_campo", CInt(IIf(.AllowNew, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("editar_consulta", CInt(IIf(.AllowEdit, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("visible_excel", CInt(IIf(.DisplayExcelButton, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("usa_session", CInt(IIf(.MultiSelect, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("visible_correo", CInt(IIf(.DisplayEmailButton, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("id_formasn", CInt(.EmailTemplate), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("visible_preview", CInt(IIf(.DisplayPreviewButton, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("solo_lectura", CInt(IIf(.ReadOnly, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("permite_borrar", CInt(IIf(.AllowDelete, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("permite_edit_in_grid", CInt(IIf(.AllowEditOnGrid, 1, 0)), ModEnums.FieldType.Numero))

                'Agregados
                fields.Add(New CLS_FieldValues("id_ciclofirmas", CInt(.IdCicloDeFirmas), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("nivel_abc", CInt(.PermisoABC), ModEnums.FieldType.Numero))

                ' Any nonzero GenerateFile is stored as 1 (for example, 3 becomes 1), whereas
                ' Insert stores the raw number.
                fields.Add(New CLS_FieldValues("genera_archivo", CInt(IIf(.GenerateFile <> 0, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("source_id_type_det", CInt(.SourceTypeDetail), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("source_id_det", CInt(.SourceIdDetail), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("source_det", CInt(IIf(.SourceDetail, 1, 0)), ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("relacion_campo_detalle", .RelationShipFieldDet, ModEnums.FieldType.Texto))
                fields.Add(New CLS_FieldValues("relacion_campo_encabezado", .RelationShipFieldEnc, ModEnums.FieldType.Texto))
            End With

            ' Every process is sent as field values only; no detail row id is included in these
            ' lists.
            Dim Detalles As New List(Of List(Of CLS_FieldValues))
            If SubsetInfo.Processes IsNot Nothing Then
                If SubsetInfo.Processes.Count > 0 Then
                    For Each Proceso As CLS_SubsetProcessInfo In SubsetInfo.Processes
                        Dim Detalle As New List(Of CLS_FieldValues)
                        With Proceso
                            Detalle.Add(New CLS_FieldValues("proceso", .ProcessName, ModEnums.FieldType.Texto))
                            Detalle.Add(New CLS_FieldValues("directorio", .FullPath, ModEnums.FieldType.Texto))
                            Detalle.Add(New CLS_FieldValues("parametros", .Parameters, ModEnums.FieldType.Texto))
                            Detalle.Add(New CLS_FieldValues("actualiza_encabezado", CInt(IIf(.UpdateAfterExecution, 1, 0)), ModEnums.FieldType.Numero))
                            Detalle.Add(New CLS_FieldValues("ver_flujo", CInt(IIf(.Visible, 1, 0)), ModEnums.FieldType.Numero))
                        End With
                        Detalles.Add(Detalle)
                    Next
                End If
            End If
            ' The id is passed as its absolute value, so a negative Id such as -12 targets the row
            ' with id 12.
            Return Functions.UpdateinBook(CLS_Subset.BookName, fields, Detalles, Math.Abs(SubsetInfo.Id), ConnectionString)
        End Function
        Public Function Delete(ByVal ConfigurationID As Integer) As Integer
            Dim result As Integer
            Dim dt As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(CLS_Subset.BookName)
            If Not String.IsNullOrEmpty(dt) Then
                result = CInt(DataAccess.SqlHelper.ExecuteScalar(String.Format("update {0} set {1}=-1 where id_subset ={2}; select @@ROWCOUNT ", dt, "Estado", ConfigurationID), ConnectionString))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Query by example: a fresh CLS_SubsetInfo supplies the default of each searchable
        ''' property, and only properties that differ from it add a filter. A value equal to the
        ''' default therefore cannot be searched for. Returns matching rows with a non-null
        ''' id_subset, without Processes, or Nothing when no rows match.
        ''' </summary>
        Public Function FindBy(ByVal SubSet As CLS_SubsetInfo) As List(Of CLS_SubsetInfo)
            Dim SubSetProject As CLS_SubsetInfo = Nothing
            Dim SubSetHelper As CLS_SubsetInfo
            Dim consulta As String
            Try
                Dim dt As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(CLS_Subset.BookName)
                If SubSet IsNot Nothing Then
                    If Not String.IsNullOrEmpty(dt) Then

                        SubSetHelper = New CLS_SubsetInfo
                        ' Only active headers with estado 1 are searched, which leaves out those
                        ' Delete marked with -1.
                        consulta = "SubSet.estado = 1 "
                        SubSetProject = SubSet

                        If SubSetProject.EmailTemplate <> SubSetHelper.EmailTemplate Then
                            consulta += String.Format("and SubSet.id_formasn = {0}", SubSetProject.EmailTemplate)
                        End If

                        If SubSetProject.FilterId <> SubSetHelper.FilterId Then
                            consulta += String.Format("and SubSet.id_filter = {0}", SubSetProject.FilterId)
                        End If

                        If SubSetProject.Id <> SubSetHelper.Id Then
                            consulta += String.Format("and SubSet.id_subset = {0}", SubSetProject.Id)
                        End If

                        If SubSetProject.SourceId <> SubSetHelper.SourceId Then
                            consulta += String.Format("and SubSet.source_id = {0}", SubSetProject.SourceId)
                        End If
                        If SubSetProject.SourceType <> SubSetHelper.SourceType Then
                            consulta += String.Format("and SubSet.source_id_type = {0}", CInt(SubSetProject.SourceType))
                        End If

                        ' Title and code are compared with the defaults case-insensitively, so a
                        ' probe differing only in letter case from the default adds no filter.
                        If String.Compare(SubSetProject.Title, SubSetHelper.Title, True) <> 0 Then
                            consulta += String.Format("and SubSet.titulo = '{0}'", If(SubSetProject.Title, "").Replace("'", "''"))
                        End If

                        If String.Compare(SubSetProject.Code, SubSetHelper.Code, True) <> 0 Then
                            ' A probe with only Code AB'C set yields where SubSet.estado = 1 and
                            ' SubSet.cod_subset = 'AB''C'.
                            consulta += String.Format("and SubSet.cod_subset = '{0}'", If(SubSetProject.Code, "").Replace("'", "''"))
                        End If

                        If SubSetProject.IdCicloDeFirmas <> SubSetHelper.IdCicloDeFirmas Then
                            consulta += String.Format("and SubSet.{0} = {1}", "id_ciclofirmas", SubSetProject.IdCicloDeFirmas)
                        End If

                        If SubSetProject.PermisoABC <> SubSetHelper.PermisoABC Then
                            consulta += String.Format("and SubSet.{0} = {1}", "nivel_abc", SubSetProject.PermisoABC)
                        End If

                        If SubSetProject.GenerateFile <> SubSetHelper.GenerateFile Then
                            consulta += String.Format("and SubSet.{0} = {1}", "genera_archivo", SubSetProject.GenerateFile)
                        End If

                        SubSetProject = Nothing

                        consulta = String.Format(" where {0}", consulta)
                        ' The header table is aliased SubSet, so each filter above can qualify its
                        ' column as SubSet.column.
                        Dim _dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select SubSet.* from {0} SubSet {1}", dt, consulta), ConnectionString)
                        Dim configurations As New List(Of CLS_SubsetInfo)
                        If _dt IsNot Nothing Then
                            If _dt.Rows.Count > 0 Then
                                For Each row As DataRow In _dt.Rows
                                    ' Rows with a null id_subset are skipped, so the list can be
                                    ' shorter than the row count.
                                    If Not IsDBNull(row("id_subset")) Then
                                        configurations.Add(GetSubSetConfiguration(row))
                                    End If

                                Next
                                Return configurations
                            End If
                        End If
                    Else
                        Throw New Exception("No se ha definido la tabla del subset")
                    End If
                Else
                    Throw New Exception("No se ha definido un subset valido")
                End If
            Catch ex As Exception
                ' Any failure, including the two validation exceptions above, is written to the
                ' console and then rethrown to the caller.
                Console.WriteLine("Error al buscar un subset: " & ex.Message)
                Throw ex
            End Try
            ' Reached only when the query gives Nothing or no rows, so callers must handle Nothing
            ' rather than an empty list.
            Return Nothing

        End Function

        ''' <summary>
        ''' Returns every header row with no estado filter, so soft-deleted subsets are included.
        ''' Returns Nothing when the header table name is empty.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim tsub As DataTable = Nothing
            Dim dt As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(CLS_Subset.BookName)
            If Not String.IsNullOrEmpty(dt) Then
                tsub = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from {0}", dt), ConnectionString)
            End If
            Return tsub
        End Function

        Public Function DeleteProcess(ByVal ProcessId As Integer) As Integer
            Dim result As Integer
            Dim dt As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetDetailTableName(CLS_Subset.BookName)
            If Not String.IsNullOrEmpty(dt) Then
                result = CInt(DataAccess.SqlHelper.ExecuteScalar(String.Format("delete from {0} where id_sub_subset ={1}; select @@ROWCOUNT ", dt, ProcessId), ConnectionString))
            End If
            Return result
        End Function
        ''' <summary>
        ''' Runs the same unfiltered header query as GetSimpleHelpTable and returns the same rows,
        ''' or Nothing when the table name is empty.
        ''' </summary>
        Public Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
            Dim tsub As DataTable = Nothing
            Dim dt As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(CLS_Subset.BookName)
            If Not String.IsNullOrEmpty(dt) Then
                tsub = DataAccess.SqlHelper.ExecuteDatatable(String.Format("select *from {0}", dt), ConnectionString)
            End If
            Return tsub
        End Function
    End Class
End Namespace
