Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text

Namespace eBOOK.DataLayer.InternalBooks
''' <summary>
''' Data access for the "ProductoSatelite" book against two stores. The methods without an
''' "InDbMinetra" suffix work on the header table resolved in the constructor, using
''' ConnectionString. The "InDbMinetra" methods, plus GetEntityObjectByName(Name, ProjectId),
''' GetProductosTable and SaveBitacora, target BookName on the corporate DbMinetra connection
''' instead. GetEntityObjectRow uses that corporate connection too, but with the resolved m_Table.
''' </summary>
Public Class CLS_ProductoSatelliteDAL

    ''' <summary>
    ''' Book key passed to CLS_MAESTRA and Functions, and used directly as the table name in the
    ''' DbMinetra queries.
    ''' </summary>
    Public Const BookName As String = "ProductoSatelite"

    ''' <summary>
    ''' m_Table starts empty and is filled only when the global CONFIG exists and names a DbSystem.
    ''' Otherwise the queries that format m_Table into their SQL run with an empty table name, and
    ''' ConnectionString stays unset until a caller assigns it.
    ''' </summary>
    Sub New()
        Me.m_Table = String.Empty
        If LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing = False Then
            If String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.DbSystem) = False Then
                ' Both the connection string and the header table name come from the system
                ' configuration, so the two always refer to the same database when set here.
                Me.m_ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                Dim cls As New CLS_MAESTRA
                Me.m_Table = cls.GetHeaderTableName(BookName)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Header table name for BookName, resolved once at construction; every query built from
    ''' ModCommon.QUERY_* templates formats it in.
    ''' </summary>
    Private m_Table As String
    Private m_ConnectionString As String
    ''' <summary>
    ''' Used by the m_Table-based reads, Delete, and the Functions insert/update calls; the
    ''' DbMinetra methods ignore it.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return Me.m_ConnectionString
        End Get
        Set(ByVal value As String)
            Me.m_ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Maps one row to an entity. A Nothing row yields a new, unfilled entity rather than Nothing.
    ''' Text columns are trimmed, and a DBNull text value becomes an empty string through ToString.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As DataRow) As CLS_ProductoSatelliteInfo
        Try
            Dim Info As New CLS_ProductoSatelliteInfo()
            If Not Row Is Nothing Then
                With Info
                    ' Id is copied only when not DBNull, so a null id keeps the entity's default.
                    If Not IsDBNull(Row.Item(FN_PRODUCTOS.ID)) Then

                        .Id = CInt(Row.Item(FN_PRODUCTOS.ID))
                    End If
                    .Name = Row.Item(FN_PRODUCTOS.NOMBRE).ToString.Trim
                    .Version = Row.Item(FN_PRODUCTOS.VERSION).ToString.Trim
                    .Description = Row.Item(FN_PRODUCTOS.DESCRIPCION).ToString.Trim
                    .URL = Row.Item(FN_PRODUCTOS.URL).ToString.Trim
                    .ExeFile = Row.Item(FN_PRODUCTOS.EXE).ToString.Trim
                    .Icon = Row.Item(FN_PRODUCTOS.ICON).ToString.Trim
                    ' The date columns are read only when both are present in the row's table; if
                    ' either is missing, both dates keep their defaults.
                    If Row.Table.Columns.Contains(FN_PRODUCTOS.FECHA_VENCIMIENTO) AndAlso Row.Table.Columns.Contains(FN_PRODUCTOS.FECHA_INSTALACION) Then
                        ' An empty value leaves the default Date (Nothing). Otherwise CDate parses
                        ' the trimmed text under the current culture, and a parse failure lands in
                        ' the Catch below.
                        .ExpirationDate = If(String.IsNullOrEmpty(Row.Item(FN_PRODUCTOS.FECHA_VENCIMIENTO).ToString), Nothing, CDate(Row.Item(FN_PRODUCTOS.FECHA_VENCIMIENTO).ToString.Trim))
                        .InstallationDate = If(String.IsNullOrEmpty(Row.Item(FN_PRODUCTOS.FECHA_INSTALACION).ToString), Nothing, CDate(Row.Item(FN_PRODUCTOS.FECHA_INSTALACION).ToString.Trim))
                    End If
                End With
            End If
            Return Info
        Catch ex As Exception
            ' Any failure while mapping is rethrown as a new Exception whose text is the resource
            ' message formatted with the original message.
            Throw New Exception(String.Format(ModMensajesExceptions.ENTERR_FILL_RETRIEVING_DATA, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Looks up one row by Id in m_Table and maps it through the DataRow overload. It returns
    ''' Nothing when no row matches, and also when SqlHelper returns no table, because the function
    ''' then reaches its end with the default value.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_ProductoSatelliteInfo
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModCommon.QUERY_SELECTROW, m_Table, Id), ConnectionString)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ' Only the first row is used if the query returns several.
                    Dim BookInfo As CLS_ProductoSatelliteInfo = GetEntityObject(dt.Rows(0))
                    Return BookInfo
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(ModMensajesExceptions.ENTERR_FILL_RETRIEVING_DATA, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Finds a product by name in m_Table through a parameterised query with a 90-second timeout. A
    ''' Nothing name is sent as an empty string, and only the first matching row is mapped.
    ''' </summary>
    Public Function GetEntityObjectByName(ByVal Name As String) As CLS_ProductoSatelliteInfo
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModCommon.CMD_ENTITY_OBJECT_BY_NAME, m_Table, FN_PRODUCTOS.NOMBRE, "@Name"),
                                                             New Hashtable From {{"@Name", If(Name, String.Empty)}}, ConnectionString, 90)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim BookInfo As CLS_ProductoSatelliteInfo = GetEntityObject(dt.Rows(0))
                    Return BookInfo
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_GETENTITYOBJECT, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of m_Table mapped to entities. An empty table gives Nothing rather than an
    ''' empty list, so callers must test for Nothing before iterating.
    ''' </summary>
    Public Function GetProductos() As List(Of CLS_ProductoSatelliteInfo)
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModCommon.QUERY_SELECTTABLE, m_Table), ConnectionString)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim Productos As New List(Of CLS_ProductoSatelliteInfo)
                    ' Each row goes through GetEntityObject(DataRow), so a single bad date aborts
                    ' the whole list with the wrapped exception.
                    For Each dr As DataRow In dt.Rows
                        Productos.Add(GetEntityObject(dr))
                    Next
                    Return Productos
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_GETPRODUCTOS, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Same query as GetProductos, but returns the raw DataTable; zero rows again yields Nothing.
    ''' </summary>
    Public Function GetProductosAsTable() As DataTable
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModCommon.QUERY_SELECTTABLE, m_Table), ConnectionString)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Return dt
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_GETPRODUCTOS, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Inserts through Functions.InsertinBook with the six text fields only; the expiration and
    ''' installation dates are not passed on this path. It returns the id given back by
    ''' InsertinBook.
    ''' </summary>
    Public Function Insert(ByVal SateliteInfo As CLS_ProductoSatelliteInfo) As Integer

        Try
            ' A Nothing entity skips all work and the function returns 0, the Integer default.
            If Not SateliteInfo Is Nothing Then
                With SateliteInfo
                    Dim Fieldvalues As New List(Of CLS_FieldValues)
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.NOMBRE, .Name, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.VERSION, .Version, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.DESCRIPCION, .Description, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.URL, .URL, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.EXE, .ExeFile, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.ICON, .Icon, ModEnums.FieldType.Texto))
                    Dim newId As Integer = Functions.InsertinBook(BookName, Fieldvalues, Nothing, ConnectionString)
                    ' The Integer is converted to Boolean, so any non-zero id is returned. A zero
                    ' id falls through, and the function still ends by returning 0.
                    If (newId) Then
                        Return newId
                    End If
                End With
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_INSERT, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the same six text fields of the record identified by .Id through
    ''' Functions.UpdateinBook. It returns that call's result, or 0 when the entity is Nothing or
    ''' the result is 0.
    ''' </summary>
    Public Function Update(ByVal SateliteInfo As CLS_ProductoSatelliteInfo) As Integer
        Try
            If Not SateliteInfo Is Nothing Then
                With SateliteInfo
                    Dim Fieldvalues As New List(Of CLS_FieldValues)
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.NOMBRE, .Name, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.VERSION, .Version, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.DESCRIPCION, .Description, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.URL, .URL, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.EXE, .ExeFile, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.ICON, .Icon, ModEnums.FieldType.Texto))
                    Dim newId As Integer = Functions.UpdateinBook(BookName, Fieldvalues, Nothing, .Id, ConnectionString)
                    If (newId) Then
                        Return newId
                    End If
                End With
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_GUARDAR, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Variant of Update that hands UpdateinBook only the name and version field values for .Id.
    ''' </summary>
    Public Function UpdateVersion(ByVal SateliteInfo As CLS_ProductoSatelliteInfo) As Integer
        Try
            If Not SateliteInfo Is Nothing Then
                With SateliteInfo
                    Dim Fieldvalues As New List(Of CLS_FieldValues)
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.NOMBRE, .Name, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues(FN_PRODUCTOS.VERSION, .Version, ModEnums.FieldType.Texto))
                    Dim newId As Integer = Functions.UpdateinBook(BookName, Fieldvalues, Nothing, .Id, ConnectionString)
                    If (newId) Then
                        Return newId
                    End If
                End With
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_GUARDAR, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row with this Id from m_Table. The scalar the delete query yields is converted
    ''' with CInt, so a Nothing result becomes 0.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Try
            Dim n As Integer = CInt(SqlHelper.ExecuteScalar(String.Format(ModCommon.QUERY_DELETEROW, m_Table, Id), ConnectionString))
            Return n
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_DELETE, ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Reads one raw row by Id. It formats m_Table from the constructor into the query but runs it
    ''' on the DbMinetra connection, not ConnectionString. It returns Nothing when no row exists.
    ''' </summary>
    Public Function GetEntityObjectRow(ByVal Id As Integer) As DataRow
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModCommon.QUERY_SELECTROW, m_Table, Id), LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim BookInfo As DataRow = dt.Rows(0)
                    Return BookInfo
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(ModMensajesExceptions.ENTERR_FILL_RETRIEVING_DATA, ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Looks a product up by name in the BookName table on DbMinetra. The lookup is narrowed by the
    ''' given ProjectId and by the license serial from the global CONFIG.
    ''' </summary>
    Public Function GetEntityObjectByName(ByVal Name As String, ByVal ProjectId As String) As CLS_ProductoSatelliteInfo
        Try
            Dim sql As New StringBuilder
            ' The SQL is assembled from ModCommon fragments in a fixed order: select, name filter,
            ' project filter, license filter. The parameter names formatted in here must match the
            ' Hashtable keys below.
            sql.AppendFormat(ModCommon.CMD_SELECT_ROW_TABLE, BookName)
            sql.AppendFormat(ModCommon.CMD_WHERE_VALUE, FN_PRODUCTOS.NOMBRE, "@Name")
            sql.AppendFormat(ModCommon.CMD_WHERE_PROJECT_ID_VALUE, "@ProjectId")
            sql.AppendFormat(ModCommon.CMD_WHERE_LICENSE_VALUE, "@License")
            ' Nothing values become empty strings. If the global CONFIG itself is Nothing, reading
            ' LicenseSerial throws, and the exception is wrapped in the Catch.
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql.ToString(), New Hashtable From {{"@Name", If(Name, String.Empty)}, {"@ProjectId", If(ProjectId, String.Empty)},
                                                             {"@License", If(LORVAVEX.EVRERA.GLOBAL.CONFIG.LicenseSerial, String.Empty)}}, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString, 90)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim BookInfo As CLS_ProductoSatelliteInfo = GetEntityObject(dt.Rows(0))
                    Return BookInfo
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_GETENTITYOBJECT, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Inserts a product into the BookName table on DbMinetra under an id it computes itself. That
    ''' id is one more than the current maximum for the given license and the configured project
    ''' code. The method returns that computed id.
    ''' </summary>
    Public Function InsertInDbMinetra(ByVal SateliteInfo As CLS_ProductoSatelliteInfo, ByVal ProjectId As String,
                                      ByVal License As String) As Integer
        Try
            Dim sql As New StringBuilder
            ' The maximum-id query is scoped by License and CONFIG.ProjectCode. The insert itself
            ' stores the ProjectId argument, so the two values must agree for the numbering to
            ' stay consistent.
            sql.AppendFormat(ModCommon.CMD_SELECT_MAXIMO_ID, BookName, "@License", "@ProjectCode")
            Dim cmd As New SqlCommand(sql.ToString)
            cmd.Parameters.AddWithValue("@License", If(License, String.Empty))
            cmd.Parameters.AddWithValue("@ProjectCode", If(LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode, String.Empty))
            Dim id = SqlHelper.ExecuteScalar(cmd, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            Dim NewId
            ' With no existing rows the MAX comes back as DBNull and numbering starts at 1. A
            ' maximum of 41 gives 42. NewId is untyped, so the addition is resolved at run time on
            ' whatever type the scalar has.
            If IsDBNull(id) Then
                NewId = 1
            Else
                NewId = id + 1
            End If
            ' The builder is reused for the insert statement after the id query has run.
            sql.Clear()
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_TABLE_ENTERPRISE, BookName)
            sql.Append(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_OPEN)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE, FN_PRODUCTOS.NOMBRE)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE, FN_PRODUCTOS.VERSION)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE, FN_PRODUCTOS.DESCRIPCION)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE, FN_PRODUCTOS.URL)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE, FN_PRODUCTOS.EXE)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE, FN_PRODUCTOS.ICON)
            ' Nothing here is the default Date, so a date column is written only when the entity
            ' carries a real date. The same two tests are repeated for the values list below, and
            ' both pairs must stay in step so columns and values line up.
            If SateliteInfo.ExpirationDate <> Nothing Then
                sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE, FN_PRODUCTOS.FECHA_VENCIMIENTO)
            End If
            If SateliteInfo.InstallationDate <> Nothing Then
                sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE, FN_PRODUCTOS.FECHA_INSTALACION)
            End If

            ' After the optional dates come the fixed fragment and the license column. Their
            ' values follow the same order on the values side: ProjectId, License, then the
            ' product license.
            sql.Append(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_BOOK)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_COL_ENTERPRISE_LAST, FN_PRODUCTOS.LICENCIA)
            sql.Append(ModCommon.CMD_INSERT_INTO_VALUES_ENTERPRISE_OPEN)
            ' The computed id is formatted straight into the SQL text; every other value is a
            ' parameter.
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_OPEN, NewId)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@Name")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@Version")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@Description")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@URL")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@ExeFile")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@Icon")
            If SateliteInfo.ExpirationDate <> Nothing Then
                sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@ExpirationDate")
            End If
            If SateliteInfo.InstallationDate <> Nothing Then
                sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@InstallationDate")
            End If

            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_OPEN, "@ProjectId")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE, "@License")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE_ENTERPRISE_LAST, "@ProductLicense")
            ' Closes the values list opened by CMD_INSERT_INTO_VALUES_ENTERPRISE_OPEN.
            sql.Append(")"c)
            ' A new command is built for the insert; the one used for the id query is not reused.
            cmd = New SqlCommand(sql.ToString())
            cmd.Parameters.AddWithValue("@Name", If(SateliteInfo.Name, String.Empty))
            cmd.Parameters.AddWithValue("@Version", If(SateliteInfo.Version, String.Empty))
            cmd.Parameters.AddWithValue("@Description", If(SateliteInfo.Description, String.Empty))
            cmd.Parameters.AddWithValue("@URL", If(SateliteInfo.URL, String.Empty))
            cmd.Parameters.AddWithValue("@ExeFile", If(SateliteInfo.ExeFile, String.Empty))
            cmd.Parameters.AddWithValue("@Icon", If(SateliteInfo.Icon, String.Empty))
            ' Both date parameters are added unconditionally, as yyyymmdd-style text from
            ' ModCommon.FORMAT_DATE_YYYYMMDD. The SQL refers to them only when the matching
            ' placeholder was appended above.
            cmd.Parameters.AddWithValue("@ExpirationDate", SateliteInfo.ExpirationDate.ToString(ModCommon.FORMAT_DATE_YYYYMMDD))
            cmd.Parameters.AddWithValue("@InstallationDate", SateliteInfo.InstallationDate.ToString(ModCommon.FORMAT_DATE_YYYYMMDD))
            cmd.Parameters.AddWithValue("@ProjectId", If(ProjectId, String.Empty))
            cmd.Parameters.AddWithValue("@License", If(License, String.Empty))
            cmd.Parameters.AddWithValue("@ProductLicense", If(SateliteInfo.License, String.Empty))
            ' The scalar result of the insert is discarded; success is signalled only by the
            ' absence of an exception.
            SqlHelper.ExecuteScalar(cmd, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            Return NewId
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_SAVE, ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Updates the DbMinetra row matched by the entity's Id, the product license, the License
    ''' argument and the ProjectId argument. It writes the six text fields and whichever dates are
    ''' set, and returns the query's scalar converted with CInt.
    ''' </summary>
    Public Function UpdateInDbMinetra(ByVal SateliteInfo As CLS_ProductoSatelliteInfo, ByVal ProjectId As String, ByVal License As String) As Integer
        Try
            Dim sql As New StringBuilder
            sql.AppendFormat(ModCommon.CMD_UPDATE_TABLE, BookName)
            sql.AppendFormat(ModCommon.CMD_UPDATE_SET_COLUM, FN_PRODUCTOS.NOMBRE, "@Name")
            sql.AppendFormat(ModCommon.CMD_UPDATE_SET_COLUM, FN_PRODUCTOS.VERSION, "@Version")
            sql.AppendFormat(ModCommon.CMD_UPDATE_SET_COLUM, FN_PRODUCTOS.DESCRIPCION, "@Description")
            sql.AppendFormat(ModCommon.CMD_UPDATE_SET_COLUM, FN_PRODUCTOS.URL, "@URL")
            sql.AppendFormat(ModCommon.CMD_UPDATE_SET_COLUM, FN_PRODUCTOS.EXE, "@ExeFile")
            sql.AppendFormat(ModCommon.CMD_UPDATE_SET_COLUM, FN_PRODUCTOS.ICON, "@Icon")
            ' Unset dates (the default Date) are left out of the SET list, so an update cannot
            ' clear a stored date.
            If SateliteInfo.ExpirationDate <> Nothing Then
                sql.AppendFormat(ModCommon.CMD_UPDATE_SET_COLUM, FN_PRODUCTOS.FECHA_VENCIMIENTO, "@ExpirationDate")
            End If
            If SateliteInfo.InstallationDate <> Nothing Then
                sql.AppendFormat(ModCommon.CMD_UPDATE_SET_COLUM, FN_PRODUCTOS.FECHA_INSTALACION, "@InstallationDate")
            End If
            sql.AppendFormat(ModCommon.CMD_UPDATE_WHERE_CONDITION, "@License")
            sql.AppendFormat(ModCommon.CMD_UPDATE_WHERE_CONDITION_EQUAL, FN_PRODUCTOS.LICENCIA, "@ProductLicense")
            ' The Id is formatted into the WHERE text directly, while the license and project
            ' values travel as parameters.
            sql.AppendFormat(ModCommon.CMD_UPDATE_WHERE_CONDITION_EQUAL_AND, SateliteInfo.Id, "@License", "@ProjectId")
            Dim cmd As New SqlCommand(sql.ToString())
            cmd.Parameters.AddWithValue("@Name", If(SateliteInfo.Name, String.Empty))
            cmd.Parameters.AddWithValue("@Version", If(SateliteInfo.Version, String.Empty))
            cmd.Parameters.AddWithValue("@Description", If(SateliteInfo.Description, String.Empty))
            cmd.Parameters.AddWithValue("@URL", If(SateliteInfo.URL, String.Empty))
            cmd.Parameters.AddWithValue("@ExeFile", If(SateliteInfo.ExeFile, String.Empty))
            cmd.Parameters.AddWithValue("@Icon", If(SateliteInfo.Icon, String.Empty))
            cmd.Parameters.AddWithValue("@ExpirationDate", SateliteInfo.ExpirationDate.ToString(ModCommon.FORMAT_DATE_YYYYMMDD))
            cmd.Parameters.AddWithValue("@InstallationDate", SateliteInfo.InstallationDate.ToString(ModCommon.FORMAT_DATE_YYYYMMDD))
            cmd.Parameters.AddWithValue("@License", If(License, String.Empty))
            cmd.Parameters.AddWithValue("@ProductLicense", If(SateliteInfo.License, String.Empty))
            cmd.Parameters.AddWithValue("@ProjectId", If(ProjectId, String.Empty))

            ' A Nothing scalar becomes 0 through CInt.
            Dim n As Integer = CInt(SqlHelper.ExecuteScalar(cmd, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString))
            Return n
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_LICENSETYPE_DAL_INSERT, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row with this Id from the BookName table on DbMinetra; the Id is formatted into
    ''' the SQL. The scalar result goes through CInt as in Delete.
    ''' </summary>
    Public Function DeleteInDbMinetra(ByVal Id As Integer) As Integer
        Try
            Dim sql As New StringBuilder
            sql.AppendFormat(ModCommon.CMD_DELETE_FROM_TABLE_WHERE, BookName, Id)
            Dim n As Integer = CInt(SqlHelper.ExecuteScalar(sql.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString))
            Return n
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_LICENSETYPE_DAL_DELETE, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns every row of the BookName table on DbMinetra; zero rows gives Nothing, as in
    ''' GetProductosAsTable.
    ''' </summary>
    Public Function GetProductosTable() As DataTable
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModCommon.QUERY_SELECTTABLE, BookName), LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Return dt
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format(My.Resources.ERR_PRODUCTO_DAL_GETPRODUCTOS, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Writes one audit-log row on DbMinetra from a late-bound Status object and returns the
    ''' affected-row count. Status must expose FechaInicio, TipoObjeto, Column, Campo, ValorAnterior
    ''' and Valor; a missing member fails at run time and is wrapped by the Catch.
    ''' </summary>
    Public Function SaveBitacora(ByVal Status As Object) As Integer
        Try
            ' Placeholder order must match the column list in CMD_INSERT_CAMPOS_BITACORA: date,
            ' start, end, user, object type, column, field, previous value, value.
            Dim sql As New StringBuilder(ModCommon.CMD_INSERT_INTO)
            sql.Append(ModCommon.CMD_INSERT_INTO_TABLE_BITACORA)
            sql.Append(ModCommon.CMD_INSERT_CAMPOS_BITACORA)
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE, "@Fecha")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE, "@FechaInicio")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE, "@FechaFin")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE, "@Usuario")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE, "@TipoObjeto")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE, "@Columna")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE, "@Campo")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUE, "@ValorAnterior")
            sql.AppendFormat(ModCommon.CMD_INSERT_INTO_VALUES_CLOSE, "@Valor")
            sql.Append(ModCommon.CMD_INSERT_INTO_CLOSE)
            ' SqlHelper.ExecuteNonQuery(cmd, ...) runs the command on the open connection it carries.
            Using cn As New SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
                ' The Using block disposes the connection even when the insert fails.
                cn.Open()
                Dim cmd As New SqlCommand(sql.ToString, cn)
                ' Fecha and FechaFin both take the current time, so the two stored values normally
                ' match; only FechaInicio comes from Status.
                cmd.Parameters.AddWithValue("@Fecha", Date.Now.ToString(ModCommon.FORMAT_DATE_YYYYMMDD))
                ' CDate must be able to convert Status.FechaInicio, otherwise the conversion
                ' throws and the insert is not attempted.
                cmd.Parameters.AddWithValue("@FechaInicio", CDate(Status.FechaInicio).ToString(ModCommon.FORMAT_DATE_YYYYMMDD))
                cmd.Parameters.AddWithValue("@FechaFin", CDate(Date.Now).ToString(ModCommon.FORMAT_DATE_YYYYMMDD))
                ' Without a current user the initials are stored as an empty string instead of
                ' failing.
                cmd.Parameters.AddWithValue("@Usuario", If(LORVAVEX.EVRERA.GLOBAL.gUsuario?.Iniciales, String.Empty))
                ' Convert.ToString turns a Nothing member value into an empty string.
                cmd.Parameters.AddWithValue("@TipoObjeto", Convert.ToString(Status.TipoObjeto))
                cmd.Parameters.AddWithValue("@Columna", Convert.ToString(Status.Column))
                cmd.Parameters.AddWithValue("@Campo", Convert.ToString(Status.Campo))
                cmd.Parameters.AddWithValue("@ValorAnterior", Convert.ToString(Status.ValorAnterior))
                cmd.Parameters.AddWithValue("@Valor", Convert.ToString(Status.Valor))
                Dim k As Integer = SqlHelper.ExecuteNonQuery(cmd, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
                Return k
            End Using
        Catch ex As Exception
            Throw New Exception(String.Format(ModMensajesExceptions.ENTERR_INSERTANDO_REGISTROS_BITACORA, ex.Message))
        End Try
    End Function

End Class
End Namespace
