' Reads and writes the tab (page) records of the iIntegradorPestanas book, looking up the physical
' table name on every call through CLS_MAESTRA.GetHeaderTableName. Reads build SQL text with
' String.Format, run it through SqlHelper.ExecuteDatatable, and turn each DataRow into a
' CLS_IntegradorPestanasInfo with the DataRow overload of GetEntityObject, which
' GetEntityObject(Id) and FindBy both reuse. Writes hand a list of CLS_FieldValues to InsertinBook
' and UpdateinBook under BookName. The only shared state is ConnectionString, which is passed to
' every call and so must hold a usable value first. Every method writes a failure to the console
' and rethrows it as a plain Exception with an error prefix.
#Region " Imports "

Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones

#End Region


Namespace eBOOK.DataLayer.InternalBooks

    Public Class CLS_IntegradorPestanasDAL

#Region " Constants "

        ''' <summary>
        ''' Book key passed to GetHeaderTableName, InsertinBook and UpdateinBook; every method here
        ''' resolves its table from this one name.
        ''' </summary>
        Public Const BookName As String = "iIntegradorPestanas"

        ' Pieces of FindBy's statement ({0} column, {1} value; {0} table, {1} conditions, {2} order column).
        ' SqlAnd closes the conditions with one that always holds, so an empty filter finds every page.
        Private Const SqlAndTemplate As String = " AND "
        Private Const SqlFieldDefinitionTemplate As String = "{0} = {1}"
        Private Const SqlFieldDefinitionLikeTemplate As String = "{0} LIKE '%{1}%'"
        Private Const SqlAnd As String = "1 = 1"
        Private Const SqlFindBy As String = "SELECT * FROM {0} WHERE {1} ORDER BY {2}"

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Copies the system connection string only when the global configuration exists and the
        ''' string is non-empty. Otherwise ConnectionString stays Nothing until a caller assigns it,
        ''' and every later call passes that Nothing along.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End Sub

#End Region

#Region " Properties "

        ''' <summary>
        ''' Passed to CLS_MAESTRA, SqlHelper and the book insert/update helpers on each call, so
        ''' changing it redirects all later work of this instance.
        ''' </summary>
        Public Property ConnectionString As String

#End Region

#Region "  EntityObjects  "

        ''' <summary>
        ''' Returns a CLS_IntegradorPestanasInfo with the data from a given Id and BookName
        ''' </summary>
        ''' <param name="Id">Register Id from DB</param>
        ''' <returns>CLS_IntegradorPestanasInfo type object</returns>
        Public Function GetEntityObject(Id As Int32) As CLS_IntegradorPestanasInfo

            ' Stays Nothing when the table has no row with this Id, so callers must test the
            ' result rather than expect an exception.
            Dim Result As CLS_IntegradorPestanasInfo = Nothing

            Try
                'Get the Header Table name
                Dim Tablename As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.
                GetHeaderTableName(BookName)

                ' An empty table name means the book has no configuration; failing here keeps the
                ' SELECT from being built as "SELECT * FROM  WHERE ...".
                If String.IsNullOrEmpty(Tablename) Then _
              Throw New Exception(String.Format("GetEntityObject Error: No book configuration found for bookname: {0}", BookName))

                'Obtain Header
                Dim objTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE ID={1}", Tablename, Id), ConnectionString)
                ' Only the first row is mapped; with Id as the key at most one row is expected.
                ' Mapping goes through the DataRow overload, so both overloads fill the object the
                ' same way.
                If objTable IsNot Nothing AndAlso objTable.Rows.Count > 0 Then Result = GetEntityObject(objTable.Rows(0))

            Catch ex As Exception
                ' Any failure, including one from the DataRow overload, is rewrapped here, so
                ' messages pile up prefixes: a null row in the mapper surfaces as "GetEntityObject
                ' Error: GetEntityObject Error: DataRow is null". The original exception type and
                ' stack are not kept.
                Dim eMsg As String = String.Format("GetEntityObject Error: {0}", ex.Message)
                Console.WriteLine(eMsg)
                Throw New Exception(eMsg)
            End Try

            Return Result

        End Function

        ''' <summary>
        ''' Looks up the Id of the page named PageName inside the configuration idIntegrador.
        ''' Returns 0 when no page matches, so 0 doubles as "not found".
        ''' </summary>
        Public Function GetTabId_ByIntregadorIdAndTabName(idIntegrador As Int32, PageName As String) As Int32

            Dim Result As Int32 = 0

            Try
                'Get the Header Table name
                Dim Tablename As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.
                GetHeaderTableName(BookName)

                If String.IsNullOrEmpty(Tablename) Then _
              Throw New Exception(String.Format("GetEntityObject Error: No book configuration found for bookname: {0}", BookName))

                'Obtain Header
                Dim objTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT id FROM {0} WHERE IdConfiguracion={1} AND PageName='{2}'", Tablename, idIntegrador, If(PageName, String.Empty).Replace("'", "''")), ConnectionString)
                ' A Nothing PageName is searched as an empty name, and each single quote is
                ' doubled before it goes into the literal. For example O'Brien becomes 'O''Brien'.
                ' With several matches only the first row returned is used.
                If objTable IsNot Nothing AndAlso objTable.Rows.Count > 0 Then
                    ' The trimmed text of the id column is converted implicitly into the Int32
                    ' result. For example " 42 " gives 42. A value that is not numeric fails here
                    ' and ends up in the catch below.
                    Result = objTable.Rows(0)("id").ToString.Trim
                    Return Result
                End If
            Catch ex As Exception
                Dim eMsg As String = String.Format("GetTabId_ByIntregadorIdAndTabName Error: {0}", ex.Message)
                Console.WriteLine(eMsg)
                Throw New Exception(eMsg)
            End Try

            Return Result

        End Function

        ''' <summary>
        ''' Returns a CLS_IntegradorPestanasInfo with the data from a given DataRow and Data Object type
        ''' </summary>
        ''' <param name="Row">Datarow</param>
        ''' <returns>CLS_IntegradorPestanasInfo type object</returns>
        Public Function GetEntityObject(Row As DataRow) As CLS_IntegradorPestanasInfo

            ' Maps one DataRow onto a new CLS_IntegradorPestanasInfo. The row must hold every
            ' column named in ColumnNames, because each one is read by name, even those with a
            ' DBNull check.
            Dim Result As CLS_IntegradorPestanasInfo = Nothing

            Try
                If Row IsNot Nothing Then
                    Dim objReturn As New CLS_IntegradorPestanasInfo

                    With objReturn
                        ' Numeric columns are assigned only when not DBNull, so a null column
                        ' leaves the property at whatever the new object starts with instead of
                        ' raising a cast error.
                        If Not IsDBNull(Row(CLS_IntegradorPestanasInfo.ColumnNames.IdInternalBook)) Then .BookId = Row(CLS_IntegradorPestanasInfo.ColumnNames.IdInternalBook)
                        If Not IsDBNull(Row(CLS_IntegradorPestanasInfo.ColumnNames.Id)) Then .Id = Row(CLS_IntegradorPestanasInfo.ColumnNames.Id)
                        ' Text columns skip the DBNull check. DBNull.ToString gives an empty
                        ' string, so a null column becomes "" and every value is trimmed of
                        ' surrounding spaces.
                        .PageDescription = Row(CLS_IntegradorPestanasInfo.ColumnNames.PageDescription).ToString().Trim()
                        .PageName = Row(CLS_IntegradorPestanasInfo.ColumnNames.PageName).ToString().Trim()
                        .RelationFieldName = Row(CLS_IntegradorPestanasInfo.ColumnNames.RelationFieldName).ToString().Trim()
                        If Not IsDBNull(Row(CLS_IntegradorPestanasInfo.ColumnNames.RelationType)) Then .RelationType = Row(CLS_IntegradorPestanasInfo.ColumnNames.RelationType)
                        If Not IsDBNull(Row(CLS_IntegradorPestanasInfo.ColumnNames.IdConfiguracion)) Then .IdConfiguracion = Row(CLS_IntegradorPestanasInfo.ColumnNames.IdConfiguracion)
                        If Not IsDBNull(Row(CLS_IntegradorPestanasInfo.ColumnNames.ViewId)) Then .ViewId = Row(CLS_IntegradorPestanasInfo.ColumnNames.ViewId)
                        If Not IsDBNull(Row(CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex)) Then .OrderIndex = Row(CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex)
                        If Not IsDBNull(Row(CLS_IntegradorPestanasInfo.ColumnNames.CampoPadreRelacional)) Then .CampoPadreRelacional = Row(CLS_IntegradorPestanasInfo.ColumnNames.CampoPadreRelacional)

                    End With
                    Result = objReturn
                Else
                    ' Throwing inside the Try sends a null row through the catch, so the caller
                    ' sees the message with the GetEntityObject prefix twice.
                    Throw New Exception("GetEntityObject Error: DataRow is null")
                End If
            Catch ex As Exception
                Dim eMsg As String = String.Format("GetEntityObject Error: {0}", ex.Message)
                Console.WriteLine(eMsg)
                Throw New Exception(eMsg)
            End Try

            Return Result

        End Function

#End Region

#Region " Data Access Methods "

        ''' <summary>
        ''' Data access insert method
        ''' </summary>
        ''' <param name="Additional">CLS_IntegradorPestanasInfo Object</param>
        ''' <returns>New Id of Added register</returns>
        Public Function Insert(Additional As CLS_IntegradorPestanasInfo) As Int32

            ' Returns the value InsertinBook reports as the new record's Id.
            Dim newId As Int32

            Try
                If Additional IsNot Nothing Then
                    With Additional
                        Dim listFieldValues As New List(Of CLS_FieldValues)
                        ' Id is not in the list, so the insert never sets it from the object. Each
                        ' column is tagged Numero or Texto, and CampoPadreRelacional goes in as
                        ' text here.
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.IdInternalBook, .BookId, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.PageDescription, .PageDescription, FieldType.Texto))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.PageName, .PageName, FieldType.Texto))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.RelationFieldName, .RelationFieldName, FieldType.Texto))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.RelationType, .RelationType, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.IdConfiguracion, .IdConfiguracion, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.ViewId, .ViewId, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex, .OrderIndex, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.CampoPadreRelacional, .CampoPadreRelacional, FieldType.Texto))

                        ' The third argument is passed as Nothing. Which table is written is
                        ' decided by InsertinBook from BookName.
                        newId = InsertinBook(BookName, listFieldValues, Nothing, ConnectionString)
                    End With
                Else
                    Throw New Exception("Insert Error: Null Object")
                End If
            Catch ex As Exception
                Dim eMsg As String = String.Format("Insert Error: {0}", ex.Message)
                Console.WriteLine(eMsg)
                Throw New Exception(eMsg)
            End Try

            Return newId

        End Function

        ''' <summary>
        ''' Data access Update method
        ''' </summary>
        ''' <param name="Additional">CLS_IntegradorPestanasInfo Object</param>
        Public Function Update(Additional As CLS_IntegradorPestanasInfo) As Int32

            ' Returns the count that UpdateinBook reports. The record to change is picked by
            ' Additional.Id, so an object whose Id was never set targets whatever that default Id
            ' selects.
            Dim rowAffected As Int32

            Try
                If Additional IsNot Nothing Then
                    With Additional
                        Dim listFieldValues As New List(Of CLS_FieldValues)
                        ' Unlike Insert, the field list begins with Id, and Id is also passed on
                        ' its own to UpdateinBook below.
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.Id, .Id, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.IdInternalBook, .BookId, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.PageDescription, .PageDescription, FieldType.Texto))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.PageName, .PageName, FieldType.Texto))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.RelationFieldName, .RelationFieldName, FieldType.Texto))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.RelationType, .RelationType, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.IdConfiguracion, .IdConfiguracion, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.ViewId, .ViewId, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex, .OrderIndex, FieldType.Numero))
                        listFieldValues.Add(New CLS_FieldValues(CLS_IntegradorPestanasInfo.ColumnNames.CampoPadreRelacional, .CampoPadreRelacional, FieldType.Texto))

                        rowAffected = UpdateinBook(BookName, listFieldValues, Nothing, .Id, ConnectionString)
                    End With
                Else
                    Throw New Exception("Insert Error: Null Object")
                End If
            Catch ex As Exception
                Dim eMsg As String = String.Format("Update Error: {0}", ex.Message)
                Console.WriteLine(eMsg)
                Throw New Exception(eMsg)
            End Try

            Return rowAffected

        End Function

        ''' <summary>
        ''' Data access aditional filters method
        ''' </summary>
        ''' <param name="Additional">CLS_IntegradorPestanasInfo Object</param>
        ''' <returns>List of CLS_IntegradorPestanasInfo</returns>
        Public Function FindBy(Additional As CLS_IntegradorPestanasInfo) As List(Of CLS_IntegradorPestanasInfo)

            ' Builds a WHERE clause from the fields of Additional that differ from a freshly built
            ' CLS_IntegradorPestanasInfo. Returns Nothing, not an empty list, when no row matches.
            ' Rows come back sorted by OrderIndex.
            Dim Result As List(Of CLS_IntegradorPestanasInfo) = Nothing

            Try
                If Additional IsNot Nothing Then
                    'Get the Header Table name
                    Dim Tablename As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)

                    If String.IsNullOrEmpty(Tablename) Then _
                  Throw New Exception(String.Format("FindBy Error: No book configuration found for bookname: {0}", BookName))

                    ' A default instance acts as the "no filter" marker, and any property still
                    ' equal to its default is left out of the query. So a filter on a value equal
                    ' to that default, such as searching for RelationType equal to its starting
                    ' value, cannot be expressed.
                    Dim objFilter As CLS_IntegradorPestanasInfo = New CLS_IntegradorPestanasInfo()
                    Dim objAdditional As CLS_IntegradorPestanasInfo = Additional

                    'Create WHERE
                    Dim strSqlWhere As New StringBuilder

                    ' The same pattern repeats for each field: SqlAndTemplate is added before a
                    ' condition only when one is already present. For example BookId 5 and
                    ' IdConfiguracion 3 give "<IdInternalBook> = 5 AND <IdConfiguracion> = 3".
                    If objAdditional.BookId <> objFilter.BookId Then
                        If Not String.IsNullOrEmpty(strSqlWhere.ToString().Trim()) Then strSqlWhere.Append(SqlAndTemplate)
                        strSqlWhere.Append(String.Format(SqlFieldDefinitionTemplate, CLS_IntegradorPestanasInfo.ColumnNames.IdInternalBook, objAdditional.BookId))
                    End If
                    If objAdditional.Id <> objFilter.Id Then
                        If Not String.IsNullOrEmpty(strSqlWhere.ToString().Trim()) Then strSqlWhere.Append(SqlAndTemplate)
                        strSqlWhere.Append(String.Format(SqlFieldDefinitionTemplate, CLS_IntegradorPestanasInfo.ColumnNames.Id, objAdditional.Id))
                    End If
                    ' Text fields are compared with the default after Trim and ToUpper, so a value
                    ' differing only in case or outer spaces does not filter. A value that does
                    ' differ becomes a substring match of the form column LIKE '%value%' after
                    ' sqlEscape.
                    If objAdditional.PageDescription.Trim().ToUpper() <> objFilter.PageDescription.Trim().ToUpper() Then
                        If Not String.IsNullOrEmpty(strSqlWhere.ToString().Trim()) Then strSqlWhere.Append(SqlAndTemplate)
                        strSqlWhere.Append(String.Format(SqlFieldDefinitionLikeTemplate, CLS_IntegradorPestanasInfo.ColumnNames.PageDescription, sqlEscape(objAdditional.PageDescription)))
                    End If
                    If objAdditional.PageName.Trim().ToUpper() <> objFilter.PageName.Trim().ToUpper() Then
                        If Not String.IsNullOrEmpty(strSqlWhere.ToString().Trim()) Then strSqlWhere.Append(SqlAndTemplate)
                        strSqlWhere.Append(String.Format(SqlFieldDefinitionLikeTemplate, CLS_IntegradorPestanasInfo.ColumnNames.PageName, sqlEscape(objAdditional.PageName)))
                    End If
                    If objAdditional.RelationFieldName.Trim().ToUpper() <> objFilter.RelationFieldName.Trim().ToUpper() Then
                        If Not String.IsNullOrEmpty(strSqlWhere.ToString().Trim()) Then strSqlWhere.Append(SqlAndTemplate)
                        strSqlWhere.Append(String.Format(SqlFieldDefinitionLikeTemplate, CLS_IntegradorPestanasInfo.ColumnNames.RelationFieldName, sqlEscape(objAdditional.RelationFieldName)))
                    End If
                    If objAdditional.RelationType <> objFilter.RelationType Then
                        If Not String.IsNullOrEmpty(strSqlWhere.ToString().Trim()) Then strSqlWhere.Append(SqlAndTemplate)
                        strSqlWhere.Append(String.Format(SqlFieldDefinitionTemplate, CLS_IntegradorPestanasInfo.ColumnNames.RelationType, objAdditional.RelationType))
                    End If
                    If objAdditional.IdConfiguracion <> objFilter.IdConfiguracion Then
                        If Not String.IsNullOrEmpty(strSqlWhere.ToString().Trim()) Then strSqlWhere.Append(SqlAndTemplate)
                        strSqlWhere.Append(String.Format(SqlFieldDefinitionTemplate, CLS_IntegradorPestanasInfo.ColumnNames.IdConfiguracion, objAdditional.IdConfiguracion))
                    End If

                    ' ViewId and CampoPadreRelacional are never checked, so setting them on
                    ' Additional has no effect on the search.
                    If objAdditional.OrderIndex <> objFilter.OrderIndex Then
                        If Not String.IsNullOrEmpty(strSqlWhere.ToString().Trim()) Then strSqlWhere.Append(SqlAndTemplate)
                        strSqlWhere.Append(String.Format(SqlFieldDefinitionTemplate, CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex, objAdditional.OrderIndex))
                    End If
                    ' Drops the local reference only; the caller's Additional object is left as it
                    ' was.
                    objAdditional = Nothing

                    ' Closes with "1 = 1". An empty filter yields "WHERE 1 = 1" and returns every
                    ' row. A non-empty one gets " AND 1 = 1" appended after its last condition.
                    If Not String.IsNullOrEmpty(strSqlWhere.ToString()) Then strSqlWhere.Append(SqlAndTemplate)
                    strSqlWhere.Append(SqlAnd)

                    'Obtain Header and add it to Core class
                    Dim objTable As DataTable = SqlHelper.ExecuteDatatable(String.Format(SqlFindBy, Tablename, strSqlWhere.ToString(), CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex), ConnectionString)

                    ' Each row goes through the DataRow overload, so one bad row aborts the whole
                    ' search with a "FindBy Error: GetEntityObject Error: ..." message.
                    If objTable IsNot Nothing AndAlso objTable.Rows.Count > 0 Then
                        Dim Listado As New List(Of CLS_IntegradorPestanasInfo)
                        For Each objRowCore As DataRow In objTable.Rows
                            Listado.Add(GetEntityObject(objRowCore))
                        Next
                        Result = Listado
                    End If

                Else
                    Throw New Exception("FindBy Error: Null Object")
                End If
            Catch ex As Exception
                Dim eMsg As String = String.Format("FindBy Error: {0}", ex.Message)
                Console.WriteLine(eMsg)
                Throw New Exception(eMsg)
            End Try

            Return Result

        End Function

        ''' <summary>
        ''' Data access Get data to simple report to CrossBox
        ''' </summary>
        ''' <returns>DataTable with the CrossBox Info</returns>
        Public Function GetSimpleReport() As DataTable

            ' Returns the DataTable exactly as SqlHelper gives it, with no mapping to entity
            ' objects. It lists the tabs of every configuration for the CrossBox report.
            Dim Result As DataTable

            Try
                'Get the Header Table name
                Dim Tablename As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.
                GetHeaderTableName(BookName)

                If String.IsNullOrEmpty(Tablename) Then _
             Throw New Exception(String.Format("GetSimpleReport Error: No book configuration found for bookname: {0}", BookName))

                Dim sbConsult As New StringBuilder

                ' The first column is the constant text 'No Disponible' for every row. The Tabla
                ' column carries the value of CLS_IntegradorPestanasInfo.NombreTabla as a literal.
                sbConsult.AppendLine(String.Format("SELECT	'No Disponible' AS NoDisponible_MaestraConfiguracion, f.{0} AS ID_Config,", CLS_IntegradorPestanasInfo.ColumnNames.IdConfiguracion))
                sbConsult.AppendLine(String.Format("	f.{0} AS Id, '{1}' AS Tabla,", CLS_IntegradorPestanasInfo.ColumnNames.Id, CLS_IntegradorPestanasInfo.NombreTabla))
                sbConsult.AppendLine(String.Format("	f.{0}, f.{1},", CLS_IntegradorPestanasInfo.ColumnNames.PageName, CLS_IntegradorPestanasInfo.ColumnNames.PageDescription))
                sbConsult.AppendLine(String.Format("	f.{0}, f.{1},", CLS_IntegradorPestanasInfo.ColumnNames.RelationFieldName, CLS_IntegradorPestanasInfo.ColumnNames.RelationType))
                sbConsult.AppendLine(String.Format("	f.{0} AS OrderIndex", CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex))
                sbConsult.AppendLine(String.Format("FROM {0} f", Tablename))
                ' Only rows that belong to a book and have a positive Id are reported.
                sbConsult.AppendLine(String.Format("WHERE f.{0} IS NOT Null", CLS_IntegradorPestanasInfo.ColumnNames.IdInternalBook))
                sbConsult.AppendLine(String.Format("	AND f.{0} > 0", CLS_IntegradorPestanasInfo.ColumnNames.Id))
                ' ORDER BY 1 sorts on the constant first column, so every row ties on it and the
                ' order comes entirely from OrderIndex.
                sbConsult.AppendLine(String.Format("ORDER BY 1, {0}", CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex))

                Dim tableResult As DataTable = SqlHelper.ExecuteDatatable(sbConsult.ToString(), ConnectionString)

                Result = tableResult


            Catch ex As Exception
                Dim eMsg As String = String.Format("GetSimpleReport Error: {0}", ex.Message)
                Console.WriteLine(eMsg)
                Throw New Exception(eMsg)
            End Try

            Return Result

        End Function

        Public Function GetSimpleReportByIdConfig(idConfig As Int32) As DataTable

            ' Same columns as GetSimpleReport, limited to one configuration. Failures carry the
            ' "GetSimpleReport Error" prefix as well.
            Dim Result As DataTable

            Try
                'Get the Header Table name
                Dim Tablename As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.
                GetHeaderTableName(BookName)

                If String.IsNullOrEmpty(Tablename) Then _
             Throw New Exception(String.Format("GetSimpleReport Error: No book configuration found for bookname: {0}", BookName))

                Dim sbConsult As New StringBuilder

                ' The first column is an empty string here rather than 'No Disponible', so the two
                ' reports can be told apart by that column.
                sbConsult.AppendLine(String.Format("SELECT '' AS NoDisponible_MaestraConfiguracion, f.{0} AS ID_Config,", CLS_IntegradorPestanasInfo.ColumnNames.IdConfiguracion))
                sbConsult.AppendLine(String.Format("	f.{0} AS Id, '{1}' AS Tabla,", CLS_IntegradorPestanasInfo.ColumnNames.Id, CLS_IntegradorPestanasInfo.NombreTabla))
                sbConsult.AppendLine(String.Format("	f.{0}, f.{1},", CLS_IntegradorPestanasInfo.ColumnNames.PageName, CLS_IntegradorPestanasInfo.ColumnNames.PageDescription))
                sbConsult.AppendLine(String.Format("	f.{0}, f.{1},", CLS_IntegradorPestanasInfo.ColumnNames.RelationFieldName, CLS_IntegradorPestanasInfo.ColumnNames.RelationType))
                sbConsult.AppendLine(String.Format("	f.{0} AS OrderIndex", CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex))
                sbConsult.AppendLine(String.Format("FROM	{0} f", Tablename))
                sbConsult.AppendLine(String.Format("WHERE f.{0} IS NOT Null", CLS_IntegradorPestanasInfo.ColumnNames.IdInternalBook))
                ' This report keeps any non-null Id, where GetSimpleReport keeps only Ids above 0.
                sbConsult.AppendLine(String.Format("	AND f.{0} IS NOT Null", CLS_IntegradorPestanasInfo.ColumnNames.Id))
                ' idConfig is an Int32 written straight into the SQL. For example 7 gives "AND
                ' <IdConfiguracion> = 7", and a configuration with no tabs returns an empty table
                ' rather than Nothing.
                sbConsult.AppendLine(String.Format("	AND f.{0} = {1}", CLS_IntegradorPestanasInfo.ColumnNames.IdConfiguracion, idConfig))
                sbConsult.AppendLine(String.Format("ORDER BY {0}", CLS_IntegradorPestanasInfo.ColumnNames.OrderIndex))

                Dim tableResult As DataTable = SqlHelper.ExecuteDatatable(sbConsult.ToString(), ConnectionString)

                Result = tableResult

            Catch ex As Exception
                Dim eMsg As String = String.Format("GetSimpleReport Error: {0}", ex.Message)
                Console.WriteLine(eMsg)
                Throw New Exception(eMsg)
            End Try

            Return Result

        End Function

#End Region

    End Class

End Namespace
