' Reads and writes records of the "iCRM_AdditionalInfo" book as CLS_CustomerAdditionalInfo
' entities. Each read first resolves the physical header table from BookName through
' Functions.GetHeaderTableName, runs a SELECT with SQLDisconectedSchema.ExecuteDatatable on
' CONFIG.SystemConnectionString, and turns each row into an entity through
' GetEntityObject(DataRow). Writes do not build SQL here; they pack alias, string value and field
' type into CLS_FieldValues lists and hand them, with BookName, to Functions.InsertinBook or
' UpdateinBook. Every method catches any exception, prints a "FALLO en [method]" message to the
' console and throws a new Exception carrying only that text, so the original exception type and
' stack are not passed on.
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.DataLayer
''' <summary>
''' DAL class for entity <see cref="CLS_CustomerAdditionalInfo" />.
''' </summary>
Public Class CLS_CustomerAdditionalDAL

#Region " Constants "

    ''' <summary>
    ''' Logical book name, not a table name; reads turn it into the header table at run time, and
    ''' the insert and update helpers receive it as it stands.
    ''' </summary>
    Public Const BookName As String = "iCRM_AdditionalInfo"

#End Region

#Region " GetEntityObject "

    ''' <summary>
    ''' Gets an entity object <see cref="CLS_CustomerAdditionalInfo" /> from database.
    ''' </summary>
    ''' <param name="Id">Identifier of the row in <see cref="BookName" /> table.</param>
    ''' <returns>The retrieved object.</returns>
    Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_CustomerAdditionalInfo
        ' Stays Nothing when no row has the given Id, so an unknown Id returns Nothing instead of
        ' throwing.
        Dim Additional As CLS_CustomerAdditionalInfo = Nothing
        Try
            Dim header As String = Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(header) Then
                ' Id is an Integer, so only digits are formatted into the statement; the key
                ' column name is written literally here, not taken from IdAlias.
                Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM [{0}] WHERE idCRM_AdditionalInfo = {1}", header, Id), CONFIG.SystemConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ' Only the first row is mapped; an error from the DataRow overload already
                    ' carries the "FALLO en [GetEntityObject]" prefix and gets it a second time in
                    ' the Catch below.
                    Additional = GetEntityObject(dt.Rows(0))
                End If
            Else : Throw New Exception(String.Format("El nombre de la H_Tabla_de_Libro '{0}' no existe, o está en NULLo", BookName))
            End If
        Catch ex As Exception
            ' Any failure, including the missing-header exception thrown inside this Try, ends
            ' here and is rethrown as a plain Exception with the prefixed message.
            Dim msje As String = String.Format("FALLO en [GetEntityObject] >>>>> {0}", ex.Message)
            Console.WriteLine(msje)
            Throw New Exception(msje)
        End Try
        Return Additional
    End Function

    ''' <summary>
    ''' Creates a new instance of <see cref="CLS_CustomerAdditionalInfo" /> entity from a datarow.
    ''' </summary>
    ''' <param name="Row">Datarow mapped.</param>
    ''' <returns>An entity object filled with data.</returns>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_CustomerAdditionalInfo
        Dim Additional As CLS_CustomerAdditionalInfo = Nothing
        Try
            ' A Nothing row raises NODATAMAPPED, which the Catch below then wraps with the method
            ' prefix.
            If Not Row Is Nothing Then
                Dim newEntity As New CLS_CustomerAdditionalInfo()
                With newEntity
                    ' Numeric and enum columns are assigned only when not DBNull, so NULL leaves
                    ' the constructor default in place.
                    If Not IsDBNull(Row(.BookIdAlias)) Then .BookId = CType(Row(.BookIdAlias), Integer)
                    If Not IsDBNull(Row(.IdAlias)) Then .Id = CType(Row(.IdAlias), Integer)
                    ' String columns are always assigned: DBNull.ToString() gives an empty string,
                    ' and values are trimmed; a column missing from the row makes the DataRow
                    ' indexer throw.
                    .PageDescription = Row(.PageDescriptionAlias).ToString().Trim()
                    .PageName = Row(.PageNameAlias).ToString().Trim()
                    .RelationFieldName = Row(.RelationFieldNameAlias).ToString().Trim()
                    ' The stored number is cast straight to the enum; a value with no matching
                    ' member is kept as it is, because the cast does not check membership.
                    If Not IsDBNull(Row(.RelationTypeAlias)) Then .RelationType = CType(Row(.RelationTypeAlias), CLS_CustomerAdditionalInfo.eRelationType)
                    If Not IsDBNull(Row(.ViewIdAlias)) Then .ViewId = CType(Row(.ViewIdAlias), Integer)
                End With
                Additional = newEntity
            Else : Throw New Exception(NODATAMAPPED)
            End If
        Catch ex As Exception
            Dim msje As String = String.Format("FALLO en [GetEntityObject] >>>>> {0}", ex.Message)
            Console.WriteLine(msje)
            Throw New Exception(msje)
        End Try
        Return Additional
    End Function

#End Region

#Region " Insert "

    ''' <summary>
    ''' Inserts a new record to iCRM_AdditionalInfo book.
    ''' </summary>
    ''' <param name="Additional">New properties in record.</param>
    ''' <returns>The result of the insert in the book.</returns>
    Public Shared Function Insert(ByVal Additional As CLS_CustomerAdditionalInfo) As Integer
        Dim Result As Integer
        Try
            If Not Additional Is Nothing Then
                With Additional
                    ' Id is not sent on insert; only the Update list below carries it.
                    Dim LsFields As New List(Of Common.DataLayer.CLS_FieldValues)
                    ' Numeric fields travel as text tagged Numero, e.g. BookId 12 becomes "12" and
                    ' a RelationType member whose value is 2 becomes "2"; Texto fields pass the
                    ' entity strings unchanged.
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.BookIdAlias, CStr(CType(.BookId, Integer)), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.PageDescriptionAlias, .PageDescription, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.PageNameAlias, .PageName, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.RelationFieldNameAlias, .RelationFieldName, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.RelationTypeAlias, CStr(CType(.RelationType, Integer)), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.ViewIdAlias, CStr(CType(.ViewId, Integer)), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    ' The helper's return value is handed back unchanged to the caller; the third
                    ' argument is Nothing here, as in Update.
                    Result = Functions.InsertinBook(BookName, LsFields, Nothing)
                End With
            Else : Throw New Exception(NODATAMAPPED)
            End If
        Catch ex As Exception
            Dim msje As String = String.Format("FALLO en [Insert] >>>>> {0}", ex.Message)
            Console.WriteLine(msje)
            Throw New Exception(msje)
        End Try
        Return Result
    End Function

#End Region

#Region " Update "

    ''' <summary>
    ''' Updates an existent record in iCRM_AdditionalInfo book.
    ''' </summary>
    ''' <param name="Additional"> The row of the book with new values for update.</param>
    ''' <returns>The result of the update in the book.</returns>
    Public Shared Function Update(ByVal Additional As CLS_CustomerAdditionalInfo) As Integer
        Dim Result As Integer
        Try
            If Not Additional Is Nothing Then
                With Additional
                    Dim LsFields As New List(Of Common.DataLayer.CLS_FieldValues)
                    ' Unlike Insert, the Id is sent as a field and is also passed as the last
                    ' argument to UpdateinBook.
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.IdAlias, CStr(CType(.Id, Integer)), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.BookIdAlias, CStr(CType(.BookId, Integer)), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.PageDescriptionAlias, .PageDescription, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.PageNameAlias, .PageName, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.RelationFieldNameAlias, .RelationFieldName, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.RelationTypeAlias, CStr(CType(.RelationType, Integer)), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    LsFields.Add(New Common.DataLayer.CLS_FieldValues(.ViewIdAlias, CStr(CType(.ViewId, Integer)), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    Result = Functions.UpdateinBook(BookName, LsFields, Nothing, CType(.Id, Integer))
                End With
            Else : Throw New Exception(NODATAMAPPED)
            End If
        Catch ex As Exception
            Dim msje As String = String.Format("FALLO en [Update] >>>>> {0}", ex.Message)
            Console.WriteLine(msje)
            Throw New Exception(msje)
        End Try
        Return Result
    End Function

#End Region

#Region " FindBy "

    ''' <summary>
    ''' Finds all rows in iCRM_AdditionalInfo book, using values in Template like 
    ''' filter (fields with no-null values).
    ''' Filter will be apply for all string fields using LIKE sql statement, and equal 
    ''' for rest of data types.
    ''' </summary>
    ''' <param name="Additional">Template object with the query filters.</param>
    ''' <returns>List of rows found.</returns>
    Public Shared Function FindBy(ByVal Additional As CLS_CustomerAdditionalInfo) As List(Of CLS_CustomerAdditionalInfo)
        Dim Result As List(Of CLS_CustomerAdditionalInfo) = Nothing
        Try
            If Not Additional Is Nothing Then
                Dim header As String = Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(header) Then
                    ' A fresh instance supplies the column aliases and the default values that
                    ' mean "no filter"; a template field becomes a condition only when it differs
                    ' from its default, so a search for a value equal to the default is not
                    ' possible.
                    Dim EmptyObject As New CLS_CustomerAdditionalInfo()
                    Dim Criteria As New System.Text.StringBuilder()
                    With Additional
                        If .BookId <> EmptyObject.BookId Then
                            ' " AND " is put in front only when a condition already exists, so
                            ' conditions are joined without a leading connector.
                            If Not String.IsNullOrEmpty(Criteria.ToString().Trim()) Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format(" [{0}] = {1}", EmptyObject.BookIdAlias, .BookId))
                        End If
                        If .Id <> EmptyObject.Id Then
                            If Not String.IsNullOrEmpty(Criteria.ToString().Trim()) Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format(" [{0}] = {1}", EmptyObject.IdAlias, .Id))
                        End If
                        ' Text fields are compared with the default after trimming and
                        ' upper-casing, so a value that differs only by case or padding counts as
                        ' unset; a Nothing string in the template throws here.
                        If .PageDescription.Trim().ToUpper() <> EmptyObject.PageDescription.Trim().ToUpper() Then
                            If Not String.IsNullOrEmpty(Criteria.ToString().Trim()) Then Criteria.Append(" AND ")
                            ' The escaped value is used with LIKE but no % is added around it, so
                            ' it matches the whole column unless the template value holds its own
                            ' wildcards.
                            Criteria.Append(String.Format(" [{0}] LIKE '{1}'", EmptyObject.PageDescriptionAlias, Funciones.sqlEscape(.PageDescription)))
                        End If
                        If .PageName.Trim().ToUpper() <> EmptyObject.PageName.Trim().ToUpper() Then
                            If Not String.IsNullOrEmpty(Criteria.ToString().Trim()) Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format(" [{0}] LIKE '{1}'", EmptyObject.PageNameAlias, Funciones.sqlEscape(.PageName)))
                        End If
                        If .RelationFieldName.Trim().ToUpper() <> EmptyObject.RelationFieldName.Trim().ToUpper() Then
                            If Not String.IsNullOrEmpty(Criteria.ToString().Trim()) Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format(" [{0}] LIKE '{1}'", EmptyObject.RelationFieldNameAlias, Funciones.sqlEscape(.RelationFieldName)))
                        End If
                        If .RelationType <> EmptyObject.RelationType Then
                            If Not String.IsNullOrEmpty(Criteria.ToString().Trim()) Then Criteria.Append(" AND ")
                            ' The enum is written as its integer value, the same form Insert and
                            ' Update store.
                            Criteria.Append(String.Format(" [{0}] = {1}", EmptyObject.RelationTypeAlias, CInt(.RelationType)))
                        End If
                        If .ViewId <> EmptyObject.ViewId Then
                            If Not String.IsNullOrEmpty(Criteria.ToString().Trim()) Then Criteria.Append(" AND ")
                            Criteria.Append(String.Format(" [{0}] = {1}", EmptyObject.ViewIdAlias, .ViewId))
                        End If
                    End With
                    ' The trailing "1 = 1" keeps the WHERE clause valid: with only ViewId 5 set
                    ' the clause is "[alias] = 5 AND  1 = 1", and with no filter it is " 1 = 1 ",
                    ' which returns every row.
                    If Not String.IsNullOrEmpty(Criteria.ToString()) Then Criteria.Append(" AND ")
                    Criteria.Append(" 1 = 1 ")

                    ' Results are ordered by page description.
                    Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM [{0}] WHERE {1} ORDER BY [{2}]", header, Criteria.ToString(), EmptyObject.PageDescriptionAlias), CONFIG.SystemConnectionString)
                    ' Result stays Nothing when nothing matches, and also when the header table
                    ' name comes back empty, because this method does not throw on that case as
                    ' the other reads do.
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim ListAdditional As New List(Of CLS_CustomerAdditionalInfo)()
                        For Each dr As DataRow In dt.Rows
                            ' A failure while mapping any row aborts the whole call, so no partial
                            ' list is returned.
                            ListAdditional.Add(GetEntityObject(dr))
                        Next
                        Result = ListAdditional
                    End If
                End If
            Else : Throw New Exception(NODATAMAPPED)
            End If
        Catch ex As Exception
            Dim msje As String = String.Format("FALLO en [FindBy] >>>>> {0}", ex.Message)
            Console.WriteLine(msje)
            Throw New Exception(msje)
        End Try
        Return Result
    End Function

#End Region

#Region " GetSimpleReport "

    ''' <summary>
    ''' Gets the data for fill the grid view in modal configurator form.
    ''' </summary>
    ''' <returns>A datatable for fill the grid view.</returns>
    Public Shared Function GetSimpleReport() As DataTable
        Dim dt As DataTable = Nothing
        Try
            Dim header As String = Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(header) Then
                ' The grid depends on these output names: the Id column becomes Id, page name
                ' becomes ModuleName, page description becomes Pagina, relation type becomes
                ' Campo, and the relation field column keeps its own name.
                Dim sbSQL As New Text.StringBuilder()
                sbSQL.AppendLine(" SELECT ")
                sbSQL.AppendLine(String.Format(" H.[{0}] AS [{1}],", CLS_CustomerAdditionalInfo.IdAlias, "Id"))
                sbSQL.AppendLine(String.Format(" H.[{0}] ModuleName, H.[{1}] Pagina, ", CLS_CustomerAdditionalInfo.PageNameAlias, CLS_CustomerAdditionalInfo.PageDescriptionAlias))
                sbSQL.AppendLine(String.Format(" H.[{0}], H.[{1}] Campo ", CLS_CustomerAdditionalInfo.RelationFieldNameAlias, CLS_CustomerAdditionalInfo.RelationTypeAlias))
                sbSQL.AppendLine(String.Format(" FROM [{0}] H ", header))
                ' The inner join keeps only records whose BookId matches an idLibro in Libros; no
                ' column from Libros is selected.
                sbSQL.AppendLine(String.Format(" INNER JOIN [Libros] C ON (H.[{0}] = C.[idLibro]) ", CLS_CustomerAdditionalInfo.BookIdAlias))
                sbSQL.AppendLine(String.Format(" ORDER BY H.[{0}]", CLS_CustomerAdditionalInfo.IdAlias))

                ' Rows are ordered by Id, and an empty result comes back as the table returned by
                ' the query, not as Nothing.
                dt = SQL.SQLDisconectedSchema.ExecuteDatatable(sbSQL.ToString(), CONFIG.SystemConnectionString)
            Else : Throw New Exception(String.Format("El nombre de la H_Tabla_de_Libro '{0}' no existe, o está en NULLo", BookName))
            End If
        Catch ex As Exception
            Dim msje As String = String.Format("FALLO en [GetSimpleReport] >>>>> {0}", ex.Message)
            Console.WriteLine(msje)
            Throw New Exception(msje)
        End Try
        Return dt
    End Function

#End Region

End Class
End Namespace
