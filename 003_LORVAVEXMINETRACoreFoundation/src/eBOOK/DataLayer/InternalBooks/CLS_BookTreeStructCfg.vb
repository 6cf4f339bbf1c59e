Imports System.Text
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.DataAccess
Imports Oracle.ManagedDataAccess
Imports Oracle.ManagedDataAccess.Client

Namespace eBOOK.DataLayer.InternalBooks

    ''' <summary>
    ''' Data access for tree-structure configuration records kept in the book "TreeStructCfg_Sist".
    ''' The physical table name is looked up at run time through CLS_MAESTRA.GetHeaderTableName and
    ''' never hard-coded. Reads map each row to CLS_BookTreeStructCfgInfo through
    ''' GetEntityObject(DataRow). Writes go through Functions.InsertinBook and
    ''' Functions.UpdateinBook as column/value lists.
    ''' </summary>
    Public Class CLS_BookTreeStructCfg
        ''' <summary>
        ''' Logical book key passed to GetHeaderTableName. Only GetEntityObject(Id) uses this
        ''' constant; the other methods repeat the same literal, so renaming the book means changing
        ''' every occurrence.
        ''' </summary>
        Public Const BookName As String = "TreeStructCfg_Sist"
        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property
        ''' <summary>
        ''' Backing field for ConnectionString. It stays Nothing unless the constructor finds a
        ''' configured system connection string or a caller assigns one.
        ''' </summary>
        Private m_ConnectionString As String

        ''' <summary>
        ''' Takes the connection string from the global configuration only when that configuration
        ''' exists and its system connection string is non-empty. Otherwise ConnectionString stays
        ''' Nothing and must be set before any query method runs.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Loads one configuration by primary key. It resolves the table, selects the matching row
        ''' and maps the first row through the DataRow overload, which also loads the field
        ''' configuration. It returns Nothing when the book has no table name or no row matches.
        ''' Failures are written to the console and rethrown.
        ''' </summary>
        Public Function GetEntityObject(Id As Long) As CLS_BookTreeStructCfgInfo
            Dim dt As DataTable
            Dim v_tableName As String
            Dim CPT_BOOK_INFO As CLS_BookTreeStructCfgInfo = Nothing
            Try
                ' The CLS_MAESTRA lookup runs with this instance's connection string, so the table
                ' name comes from the same database that is then queried.
                v_tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(v_tableName) Then
                    ' The Id is formatted as a bare number. For example, Id 7 gives "SELECT * FROM
                    ' <table> WHERE ID = 7". This method queries through SQLDisconectedSchema,
                    ' while the rest of the class uses SqlHelper.
                    dt = SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = {2}", v_tableName, "ID", Id), ConnectionString)
                    If dt Is Nothing = False Then
                        If dt.Rows.Count > 0 Then
                            ' Only the first row is used, which relies on ID being unique in the
                            ' table.
                            CPT_BOOK_INFO = GetEntityObject(dt.Rows(0))
                        End If
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message))
                Throw ex

            End Try

            Return CPT_BOOK_INFO
        End Function

        ''' <summary>
        ''' Maps one row to a new configuration object and attaches its tree field list. A Nothing
        ''' row throws. Every column below is read by name, so the row must contain all of them or
        ''' DataRow raises ArgumentException. Numeric columns go through CType to Int32, so a stored
        ''' value outside the Int32 range throws OverflowException.
        ''' </summary>
        Public Function GetEntityObject(Row As DataRow) As CLS_BookTreeStructCfgInfo
            Dim dt As CLS_BookTreeStructCfgInfo
            Dim FieldCfgInfo As CLS_BookTreeStructFieldInfo
            Try
                dt = New CLS_BookTreeStructCfgInfo
                If Row Is Nothing = False Then
                    With dt
                        If Not IsDBNull(Row("ID")) Then
                            .Id = CType(Row("ID"), Int32)
                        End If

                        ' Each permission flag is only ever switched off. A stored 0 sets it to
                        ' False, while NULL or any non-zero value such as 1 or 2 leaves the
                        ' default of CLS_BookTreeStructCfgInfo in place.
                        If Not IsDBNull(Row("PERMITE_ADICIONAR")) Then
                            ' The Object-to-0 comparison is late-bound, so any numeric type the
                            ' provider returns for the column compares correctly.
                            If Row("PERMITE_ADICIONAR") = 0 Then
                                .AllowAddNew = False
                            End If
                        End If

                        If Not IsDBNull(Row("PERMITE_EDITAR")) Then
                            If Row("PERMITE_EDITAR") = 0 Then
                                .AllowEdit = False
                            End If
                        End If
                        If Not IsDBNull(Row("PERMITE_EXCEL")) Then
                            If Row("PERMITE_EXCEL") = 0 Then
                                .AllowExportExcel = False
                            End If
                        End If

                        If Not IsDBNull(Row("PERMITE_DESPLAZAR_ARBOL")) Then
                            If Row("PERMITE_DESPLAZAR_ARBOL") = 0 Then
                                .AllowMoveTree = False
                            End If
                        End If

                        If Not IsDBNull(Row("PERMITE_VISTA_PREVIA")) Then
                            If Row("PERMITE_VISTA_PREVIA") = 0 Then
                                .AllowPrintPreview = False
                            End If
                        End If
                        If Not IsDBNull(Row("PERMITE_ELIMINAR")) Then
                            If Row("PERMITE_ELIMINAR") = 0 Then
                                .AllowDelete = False
                            End If
                        End If

                        ' If ID_LIBRO is NULL, BookId keeps its default and is not reset.
                        If Not IsDBNull(Row("ID_LIBRO")) Then
                            .BookId = CType(Row("ID_LIBRO"), Int32)
                        End If

                        ' Calling ToString on DBNull gives an empty string, so NULL text columns
                        ' become "" rather than Nothing. Trim removes padding from fixed-width
                        ' storage.
                        .Code = Row("CODIGO").ToString.Trim
                        .Title = Row("TITULO").ToString.Trim
                        .ParentFieldName = Row("CAMPO_PADRE").ToString.Trim

                        If Not IsDBNull(Row("ID_CATEGORIA")) Then
                            .BookCategoryId = CType(Row("ID_CATEGORIA"), Int32)
                        End If

                        If Not IsDBNull(Row("ES_CATALOGO_CONTABLE")) Then
                            ' CType of a numeric value to Boolean maps 0 to False and any other
                            ' number to True. This matches Insert and Update, which store 1 or 0.
                            .IsAccountingCatalog = CType(Row("ES_CATALOGO_CONTABLE"), Boolean)
                        End If

                        If Not IsDBNull(Row("CANT_DIGITOS_CUENTA")) Then
                            .AccountCaracterNumber = CType(Row("CANT_DIGITOS_CUENTA"), Int32)
                        End If
                        ' The lookup probe sets only TreeCfgId, taken from .Id, so the field list
                        ' belongs to this configuration. If ID was NULL, .Id still holds its
                        ' default and the lookup runs with that value. Each mapped row costs one
                        ' more query, which matters in FindBy loops.
                        FieldCfgInfo = New CLS_BookTreeStructFieldInfo
                        FieldCfgInfo.TreeCfgId = .Id
                        .FieldCfg = CLS_BookTreeStructFields.FindBy(FieldCfgInfo)
                    End With
                Else
                    Throw New Exception("Se requiere especificar un objeto de datos valido")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message))
                Throw ex
            End Try
            Return dt
        End Function
        ''' <summary>
        ''' Inserts a configuration. Every column except ID is sent as a string value tagged with
        ''' its FieldType. The method returns the Int32 result of Functions.InsertinBook. Failures
        ''' are logged and rethrown.
        ''' </summary>
        Public Function Insert(TreeCfgInfo As CLS_BookTreeStructCfgInfo) As Int32
            Dim dt As Int32
            Dim dirtyfields As List(Of CLS_FieldValues)
            Dim headerIds As List(Of List(Of CLS_FieldValues))
            Dim item As CLS_BookTreeStructCfgInfo
            Try
                dirtyfields = New List(Of CLS_FieldValues)

                With TreeCfgInfo
                    dirtyfields.Add(New CLS_FieldValues("ID_LIBRO", CType(.BookId, String), FieldType.Numero))
                    ' CODIGO is the only column tagged FieldType.Clave; the other columns are
                    ' Texto or Numero.
                    dirtyfields.Add(New CLS_FieldValues("CODIGO", .Code, FieldType.Clave))
                    dirtyfields.Add(New CLS_FieldValues("TITULO", .Title, FieldType.Texto))

                    ' IIf yields the Object 1 or 0 and CType turns it into "1" or "0". A False
                    ' flag is stored as 0, which is the only value GetEntityObject reads back as
                    ' False, so the flag survives a round trip.
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_ADICIONAR", CType(IIf(.AllowAddNew, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_EDITAR", CType(IIf(.AllowEdit, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_EXCEL", CType(IIf(.AllowExportExcel, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_DESPLAZAR_ARBOL", CType(IIf(.AllowMoveTree, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_VISTA_PREVIA", CType(IIf(.AllowPrintPreview, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_ELIMINAR", CType(IIf(.AllowDelete, 1, 0), String), FieldType.Numero))

                    dirtyfields.Add(New CLS_FieldValues("CAMPO_PADRE", .ParentFieldName, FieldType.Texto))
                    dirtyfields.Add(New CLS_FieldValues("ID_CATEGORIA", CType(.BookCategoryId, String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("ES_CATALOGO_CONTABLE", CType(IIf(.IsAccountingCatalog, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("CANT_DIGITOS_CUENTA", CType(.AccountCaracterNumber, String), FieldType.Numero))

                End With

                ' The book is named by literal here, and Nothing is passed as the third argument.
                dt = Functions.InsertinBook("TreeStructCfg_Sist", dirtyfields, Nothing, Me.ConnectionString)

            Catch ex As Exception
                Console.WriteLine(String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message))
                Throw ex
            End Try
            Return dt
        End Function
        ''' <summary>
        ''' Updates an existing configuration. It builds the same column list as Insert with ID
        ''' added first, and passes the Id as Long for the row to change. Unlike the other methods,
        ''' it returns -1 on any exception instead of throwing, so callers must check the result.
        ''' </summary>
        Public Function Update(TreeCfgInfo As CLS_BookTreeStructCfgInfo) As Int64
            Dim dt As Int64
            Dim dirtyfields As List(Of CLS_FieldValues)
            Dim headerIds As List(Of List(Of CLS_FieldValues))
            Dim item As CLS_BookTreeStructCfgInfo
            Try
                dirtyfields = New List(Of CLS_FieldValues)

                With TreeCfgInfo
                    dirtyfields.Add(New CLS_FieldValues("ID", CType(.Id, String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("ID_LIBRO", CType(.BookId, String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("CODIGO", .Code, FieldType.Clave))
                    dirtyfields.Add(New CLS_FieldValues("TITULO", .Title, FieldType.Texto))


                    dirtyfields.Add(New CLS_FieldValues("PERMITE_ADICIONAR", CType(IIf(.AllowAddNew, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_EDITAR", CType(IIf(.AllowEdit, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_EXCEL", CType(IIf(.AllowExportExcel, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_DESPLAZAR_ARBOL", CType(IIf(.AllowMoveTree, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_VISTA_PREVIA", CType(IIf(.AllowPrintPreview, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("PERMITE_ELIMINAR", CType(IIf(.AllowDelete, 1, 0), String), FieldType.Numero))

                    dirtyfields.Add(New CLS_FieldValues("CAMPO_PADRE", .ParentFieldName, FieldType.Texto))
                    dirtyfields.Add(New CLS_FieldValues("ID_CATEGORIA", CType(.BookCategoryId, String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("ES_CATALOGO_CONTABLE", CType(IIf(.IsAccountingCatalog, 1, 0), String), FieldType.Numero))
                    dirtyfields.Add(New CLS_FieldValues("CANT_DIGITOS_CUENTA", CType(.AccountCaracterNumber, String), FieldType.Numero))
                End With
                ' Reaching this line requires TreeCfgInfo to be non-Nothing; a Nothing argument
                ' fails at the first property access and ends in the -1 return.
                dt = Functions.UpdateinBook("TreeStructCfg_Sist", dirtyfields, Nothing, CLng(TreeCfgInfo.Id), Me.ConnectionString)
            Catch ex As Exception
                Console.WriteLine(String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message))
                dt = -1
            End Try
            Return dt
        End Function


        ''' <summary>
        ''' Deletes a configuration by ID. There is no Try block here, so database errors reach the
        ''' caller unwrapped. It returns True after the statement runs, whether or not a row
        ''' matched. It throws when the book has no configured table.
        ''' </summary>
        Public Function Delete(Id As Int32) As Boolean
            Dim v_tableName As String
            v_tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName("TreeStructCfg_Sist")
            If Not String.IsNullOrEmpty(v_tableName) Then
                SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM {0} WHERE ID = {1}", v_tableName, Id), ConnectionString)
                Return True
            Else
                Throw New Exception(String.Format("El libro {0} no se encuentra configurado", "TreeStructCfg_Sist"))
            End If
        End Function

        ''' <summary>
        ''' Query-by-example search. Each criterion property is compared with a freshly constructed
        ''' default object, and only properties that differ become conditions. The conditions are
        ''' joined with OR, so a row matching any one of them is returned. The permission flags and
        ''' IsAccountingCatalog are never used as criteria. It returns Nothing, not an empty list,
        ''' when nothing matches. Errors are rewrapped as a plain Exception that carries the message
        ''' only.
        ''' </summary>
        Public Function FindBy(TreeCfgInfo As CLS_BookTreeStructCfgInfo) As List(Of CLS_BookTreeStructCfgInfo)
            Dim CptBOOKInfoList As List(Of CLS_BookTreeStructCfgInfo) = Nothing
            Dim criteriaStr As StringBuilder
            Dim v_tableName As String
            Dim dr As DataRow
            Dim currObject As CLS_BookTreeStructCfgInfo
            Dim item As CLS_BookTreeStructCfgInfo
            Dim oEnumerador As System.Collections.IEnumerator
            Dim dt As DataTable
            Try
                If TreeCfgInfo Is Nothing = False Then
                    ' This table lookup uses a CLS_MAESTRA without this instance's
                    ' ConnectionString, unlike the other methods.
                    v_tableName = New CLS_MAESTRA().GetHeaderTableName("TreeStructCfg_Sist")
                    If Not String.IsNullOrEmpty(v_tableName) Then
                        currObject = New CLS_BookTreeStructCfgInfo
                        criteriaStr = New StringBuilder
                        With TreeCfgInfo

                            If Not currObject.BookId = .BookId Then
                                If Not criteriaStr.ToString.Trim = String.Empty Then
                                    criteriaStr.Append(" OR ")
                                End If
                                criteriaStr.Append(String.Format("{0} = {1}", "ID_LIBRO", .BookId))
                            End If

                            If Not currObject.Id = .Id Then
                                If Not criteriaStr.ToString.Trim = String.Empty Then
                                    criteriaStr.Append(" OR ")
                                End If
                                criteriaStr.Append(String.Format("{0} = {1}", "ID", .Id))
                            End If

                            ' Both titles are trimmed and upper-cased before comparing, so a title
                            ' that differs from the default only in case or spacing adds no
                            ' condition. Both Title values must be non-Nothing, or the call throws
                            ' and is rewrapped below.
                            If Not currObject.Title.Trim.ToUpper = .Title.Trim.ToUpper Then
                                If Not criteriaStr.ToString.Trim = String.Empty Then
                                    criteriaStr.Append(" OR ")
                                End If
                                ' Quoted values pass through Funciones.sqlEscape before they are
                                ' embedded in the statement.
                                criteriaStr.Append(String.Format("{0} = '{1}'", "TITULO", Funciones.sqlEscape(.Title)))
                            End If

                            ' String.Compare with ignoreCase True tests difference from the
                            ' default without regard to letter case.
                            If String.Compare(currObject.Code, .Code, True) <> 0 Then
                                If Not criteriaStr.ToString.Trim = String.Empty Then
                                    criteriaStr.Append(" OR ")
                                End If
                                criteriaStr.Append(String.Format("{0} = '{1}'", "CODIGO", Funciones.sqlEscape(.Code)))
                            End If
                            If String.Compare(currObject.ParentFieldName, .ParentFieldName, True) <> 0 Then
                                If Not criteriaStr.ToString.Trim = String.Empty Then
                                    criteriaStr.Append(" OR ")
                                End If
                                criteriaStr.Append(String.Format("{0} = '{1}'", "CAMPO_PADRE", Funciones.sqlEscape(.ParentFieldName)))
                            End If

                            If Not currObject.BookCategoryId = .BookCategoryId Then
                                If Not criteriaStr.ToString.Trim = String.Empty Then
                                    criteriaStr.Append(" OR ")
                                End If
                                criteriaStr.Append(String.Format("{0} = {1}", "ID_CATEGORIA", .BookCategoryId))
                            End If

                            If Not currObject.AccountCaracterNumber = .AccountCaracterNumber Then
                                If Not criteriaStr.ToString.Trim = String.Empty Then
                                    criteriaStr.Append(" OR ")
                                End If
                                criteriaStr.Append(String.Format("{0} = {1}", "CANT_DIGITOS_CUENTA", .AccountCaracterNumber))
                            End If
                        End With
                        ' The OR group is parenthesised so that the ID > 0 filter applies to all
                        ' of it. For example, BookId 5 and Code "A1" give "(ID_LIBRO = 5 OR CODIGO
                        ' = 'A1') AND ID > 0". With no differing property, the filter is just "ID
                        ' > 0", which returns every row.
                        If Not criteriaStr.ToString.Trim = String.Empty Then
                            criteriaStr.Insert(0, "(").Append(") AND ")
                        End If
                        criteriaStr.Append(String.Format("{0} > 0", "ID"))
                        ' Newest IDs come first.
                        dt = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} ORDER BY ID DESC", v_tableName, criteriaStr.ToString), ConnectionString)
                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                            CptBOOKInfoList = New List(Of CLS_BookTreeStructCfgInfo)

                            ' Each row is mapped through GetEntityObject(DataRow), which also
                            ' issues that row's field-configuration query.
                            oEnumerador = dt.Rows.GetEnumerator
                            While (oEnumerador.MoveNext)
                                dr = oEnumerador.Current
                                CptBOOKInfoList.Add(GetEntityObject(dr))
                            End While
                        End If
                    Else
                        Throw New Exception(String.Format("El libro {0} no se encuentra configurado", "TreeStructCfg_Sist"))
                    End If
                Else
                    Throw New Exception("Se requiere especificar un objeto valido")
                End If
            Catch ex As Exception
                Dim msg = String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return CptBOOKInfoList
        End Function
        ''' <summary>
        ''' Builds a flat parent/child listing of another book, identified by its numeric BookId.
        ''' The result holds ID, the parent column aliased as ParentId, and one column per
        ''' configured field aliased by its description. For example, ParentFieldName "P" and fields
        ''' (F1, "D1") and (F2, "D2") give "SELECT T.ID as ID,T.P as ParentId,F1 AS D1,F2 AS D2 FROM
        ''' &lt;table&gt; T ORDER BY 2, T.F1". It returns Nothing when the book has no table name.
        ''' </summary>
        Public Function GetSimpleTreeView(BookId As Int32, ParentFieldName As String, FieldCfg As List(Of CLS_BookTreeStructFieldInfo)) As DataTable
            Dim parentIds As DataTable = Nothing
            Dim v_tableName As String
            Dim sSelect As String
            Dim sSelect1 As StringBuilder
            Dim sqlstr As StringBuilder
            Dim countItems As Int32
            Dim currCount As Int32
            Dim item1 As CLS_BookTreeStructFieldInfo
            Try
                ' A Nothing or empty field list throws, because the ORDER BY below needs
                ' FieldCfg(0).
                If Not FieldCfg Is Nothing AndAlso FieldCfg.Count > 0 Then

                    sSelect1 = New StringBuilder
                    For Each item1 In FieldCfg
                        ' FieldDescription is used directly as a column alias, so it must be a
                        ' valid SQL identifier.
                        sSelect1.Append(String.Format(",{0} AS {1}", item1.FieldName, item1.FieldDescription))
                    Next

                    v_tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookId)
                    If Not String.IsNullOrEmpty(v_tableName) Then
                        sqlstr = New StringBuilder
                        sqlstr.Append(String.Format("SELECT T.{0} as ID,T.{1} as ParentId", "ID", ParentFieldName))
                        sqlstr.Append(sSelect1.ToString)
                        sqlstr.Append(String.Format(" FROM {0} T", v_tableName))
                        ' Position 2 is ParentId, so siblings end up together and are then sorted
                        ' by the first configured field.
                        sqlstr.Append(" ORDER BY 2")
                        sqlstr.Append(String.Format(", T.{0}", FieldCfg(0).FieldName))
                        parentIds = SqlHelper.ExecuteDatatable(sqlstr.ToString, ConnectionString)
                    End If
                Else
                    Throw New Exception("Se requiere especificar las columnas del arbol")
                End If

            Catch ex As Exception
                Dim msg = String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return parentIds
        End Function

        ''' <summary>
        ''' Re-parents rows of the book identified by BookId. Each input row must contain ID_PADRE
        ''' (the new parent) and ID_LINK (the row to move). All updates are sent as one command of
        ''' semicolon-separated statements. An empty array returns True without touching the
        ''' database, and a Nothing array throws. Both queries here use the global system connection
        ''' string, not ConnectionString.
        ''' </summary>
        Public Function UpdateTreeHierarchy(BookId As Int32, ParentFieldName As String, Rows() As DataRow) As Boolean
            Dim m_excp As Exception
            Dim strSQL As StringBuilder
            Dim dtTreeViewData As DataTable
            Dim criteriaStr As StringBuilder
            Dim v_tableName As String
            Dim rowIndex As Int32
            Dim tableSchema As DataTable

            Try
                If Not Rows Is Nothing Then
                    If Rows.Length > 0 Then
                        strSQL = New StringBuilder
                        v_tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookId)
                        ' WHERE 1=0 returns no rows but fills in the column schema, which is used
                        ' to validate ParentFieldName before any UPDATE is built.
                        tableSchema = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE 1=0", v_tableName), [GLOBAL].CONFIG.SystemConnectionString)
                        If String.IsNullOrEmpty(ParentFieldName) OrElse tableSchema Is Nothing OrElse Not tableSchema.Columns.Contains(ParentFieldName) Then
                            Throw New Exception(String.Format("El campo {0} no existe en el libro", ParentFieldName))
                        End If
                        For rowIndex = 0 To Rows.Length - 1
                            With Rows(rowIndex)
                                ' The column name comes from the schema rather than the argument.
                                ' DataTable column lookup falls back to a case-insensitive match,
                                ' so this writes the table's own spelling. For example, ID_PADRE 3
                                ' and ID_LINK 10 give "UPDATE <table> SET P=3 WHERE 1=1 AND
                                ' ID=10;". CLng throws on a DBNull ID_PADRE or ID_LINK.
                                strSQL.Append(String.Format("UPDATE {0} SET {1}={2} WHERE 1=1 AND ID=", v_tableName, tableSchema.Columns(ParentFieldName).ColumnName, CLng(.Item("ID_PADRE"))))
                                strSQL.Append(String.Format("{0};", CLng(.Item("ID_LINK"))))
                            End With
                        Next
                        SqlHelper.ExecuteNonQuery(strSQL.ToString, [GLOBAL].CONFIG.SystemConnectionString)
                    End If
                    Return True
                Else
                    Throw New Exception("Se requiere especificar la nueva jerarquia")

                End If
            Catch ex As Exception
                m_excp = New Exception(String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message))
                Console.WriteLine(m_excp.Message)
                Throw m_excp
            End Try
        End Function

        ''' <summary>
        ''' Returns every column of every configuration, ordered by ID and then CODIGO. It throws
        ''' when the book has no configured table, and rewraps any failure with the message only.
        ''' </summary>
        Public Function GetSimpleReport() As DataTable
            Dim oTable As DataTable
            Dim v_tableName As String
            Dim strQuery As System.Text.StringBuilder
            Try
                v_tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName("TreeStructCfg_Sist")
                If Not String.IsNullOrEmpty(v_tableName) Then
                    strQuery = New System.Text.StringBuilder
                    strQuery.AppendLine("SELECT * ")
                    strQuery.AppendLine(String.Format("FROM {0} ", v_tableName))
                    strQuery.AppendLine("ORDER BY ID, CODIGO")

                    oTable = SqlHelper.ExecuteDatatable(strQuery.ToString, ConnectionString)
                Else
                    Throw New Exception(String.Format("El libro {0} no se encuentra configurado", "TreeStructCfg_Sist"))
                End If
            Catch ex As Exception
                Dim msg = String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return oTable
        End Function

        ''' <summary>
        ''' Same query as GetSimpleReport but limited to ID and TITULO, giving a compact two-column
        ''' list in the same order.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim oTable As DataTable
            Dim v_tableName As String
            Dim strQuery As System.Text.StringBuilder
            Try
                v_tableName = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName("TreeStructCfg_Sist")
                If Not String.IsNullOrEmpty(v_tableName) Then
                    strQuery = New System.Text.StringBuilder
                    strQuery.AppendLine(String.Format("SELECT {0},{1} ", "ID", "TITULO"))
                    strQuery.AppendLine(String.Format("FROM {0} ", v_tableName))
                    strQuery.AppendLine("ORDER BY ID, CODIGO")
                    oTable = SqlHelper.ExecuteDatatable(strQuery.ToString, ConnectionString)
                Else
                    Throw New Exception(String.Format("El libro {0} no se encuentra configurado", "TreeStructCfg_Sist"))
                End If
            Catch ex As Exception
                Dim msg = String.Format("Ha ocurrido un error al completar la operacion. Detalles: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return oTable
        End Function

    End Class
End Namespace
