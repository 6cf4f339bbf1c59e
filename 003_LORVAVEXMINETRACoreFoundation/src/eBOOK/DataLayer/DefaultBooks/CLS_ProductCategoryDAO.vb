Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.DefaultBooks
''' <summary>
''' Reads, inserts, updates, deletes and searches product-category records. Reads, searches and
''' deletes first ask CLS_MAESTRA for the physical table name, either by the book name
''' "eProductCategory" or by a numeric book id, and then run SQL text through SqlHelper. Inserts and
''' updates instead pack the entity's properties into CLS_FieldValues lists and hand them to
''' Functions.InsertinBook or UpdateinBook. The protected GetEntityObject(DataRow) turns a row into
''' an entity, and both GetEntityObject(Id) and FindBy rely on it. The ConnectionString property is
''' filled by the constructor and passed to most calls, and the overloads that take a BookId act on
''' a book the caller chooses instead of the fixed one.
''' </summary>
Public Class CLS_ProductCategoryDAO

#Region "Members"
    ''' <summary>
    ''' Public name of the category book; it is the same text as the "eProductCategory" literal that
    ''' the methods below pass to CLS_MAESTRA and Functions.
    ''' </summary>
    Public Const BookName As String = "eProductCategory"
#End Region

#Region "Constructors"
    ''' <summary>
    ''' ConnectionString is copied only when the global config exists and its system connection
    ''' string is non-empty; otherwise it stays Nothing until a caller assigns it.
    ''' </summary>
    Public Sub New()

        If (LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)) Then
            ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        End If
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Every method except FindBy's final query passes this value on, so a caller can reassign it
    ''' after construction to work against another database.
    ''' </summary>
    Public Property ConnectionString As String

#End Region

#Region "Methods"

#Region "Read"

    ''' <summary>
    ''' Resolves the table by book name, selects rows whose id equals Id and maps only the first. It
    ''' returns Nothing when the table name is blank or nothing matches (Id 42 with no row gives
    ''' Nothing, not an error), and it logs any exception to the console before rethrowing it.
    ''' </summary>
    Public Overridable Function GetEntityObject(Id As Int32) As CLS_ProductCategoryInfo
        Dim CategoryInfo As CLS_ProductCategoryInfo = Nothing

        Try
            ' Obtener la tabla de categorías desde la maestra.-
            Dim MaestraTable As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName("eProductCategory")
            Dim CategoryTable As DataTable
            ' A table name made only of spaces counts as missing, so no query runs and the result
            ' stays Nothing.
            If (MaestraTable IsNot Nothing) AndAlso (MaestraTable.Trim() <> String.Empty) Then
                CategoryTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = {2}", MaestraTable, "eProductCategoryId", Id), ConnectionString)
                ' Only row 0 is mapped; if more rows carried the same id, the others would be
                ' ignored.
                If (CategoryTable IsNot Nothing) AndAlso (CategoryTable.Rows.Count > 0) Then
                    CategoryInfo = GetEntityObject(CategoryTable.Rows(0))
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error " + ex.Message)
            Throw ex
        End Try

        Return CategoryInfo
    End Function

    ''' <summary>
    ''' Fills a fresh CLS_ProductCategoryInfo from one row. A null row or a missing column raises an
    ''' error, and the Catch replaces it with a plain Exception whose message is the original
    ''' message behind a fixed prefix.
    ''' </summary>
    Protected Overridable Function GetEntityObject(Row As DataRow) As CLS_ProductCategoryInfo
        Try
            If Row IsNot Nothing Then
                Dim SegmentInfo As New CLS_ProductCategoryInfo()
                With SegmentInfo
                    ' Id and ParentId are assigned only when not DBNull, so a null column keeps
                    ' the value a new CLS_ProductCategoryInfo starts with.
                    If Not IsDBNull(Row("eProductCategoryId")) Then .Id = Row("eProductCategoryId")
                    ' DBNull.ToString returns an empty string, so a null text column becomes ""
                    ' rather than failing; Trim strips surrounding spaces.
                    .Code = Row("eProductCategoryCode").ToString().Trim()
                    .Description = Row("eProductCategoryDescription").ToString().Trim()
                    .Name = Row("eProductCategoryName").ToString().Trim()
                    If Not IsDBNull(Row("eProductCategoryParentId")) Then .ParentId = Row("eProductCategoryParentId")
                    If Not IsDBNull(Row("eProductCategoryIsActive")) Then
                        ' The column is compared with 1 through late binding; 0, any other number
                        ' or a null column leaves IsActive at its default.
                        If Row("eProductCategoryIsActive") = 1 Then
                            .IsActive = True
                        End If

                    End If

                End With

                Return SegmentInfo
            Else
                Throw New Exception("No se pueden Consultatar datos para un registro inexistente")
            End If
        Catch ex As Exception
            Dim StrException As String = "Error al generar el obejto de negocios a partir de información de  tabla. " + ex.Message
            Console.WriteLine(StrException)
            Throw New Exception(StrException)
        End Try

    End Function

#End Region

#Region "Insert"

    ''' <summary>
    ''' Sends code, description, name, parent id and active flag, but not Id, to InsertinBook for
    ''' the fixed book and returns its integer result. There is no Try block, so errors from
    ''' InsertinBook reach the caller unchanged, while a Nothing argument raises the exception
    ''' below.
    ''' </summary>
    Public Function Insert(ProductCategoryInfo As CLS_ProductCategoryInfo) As Integer

        If ProductCategoryInfo IsNot Nothing Then

            Dim FieldsValues As New List(Of CLS_FieldValues)
            With ProductCategoryInfo

                ' The code is tagged FieldType.Clave while the other text goes as Texto and the
                ' numbers as Numero; Functions decides how each kind is written.
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryCode", .Code, ModEnums.FieldType.Clave))
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryDescription", .Description, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryName", .Name, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryParentId", .ParentId, ModEnums.FieldType.Numero))
                ' True and False become 1 and 0, the same encoding GetEntityObject reads back with
                ' its "= 1" test.
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryIsActive", (IIf(.IsActive, 1, 0)), ModEnums.FieldType.Numero))

            End With

            Return Functions.InsertinBook("eProductCategory", FieldsValues, Nothing, ConnectionString)
        Else
            Throw New Exception("No se puede insertar un objeto nulo . ")
        End If
    End Function

#End Region

#Region "Update"


    ''' <summary>
    ''' Sends the same fields plus the id, and passes Id again as the key of the record to change.
    ''' Every error, including a Nothing argument, comes back as a new Exception whose message
    ''' carries the original after a fixed prefix.
    ''' </summary>
    Public Function Update(ProductCategoryInfo As CLS_ProductCategoryInfo) As Int32

        Try
            If ProductCategoryInfo IsNot Nothing Then

                Dim FieldsValues As New List(Of CLS_FieldValues)
                With ProductCategoryInfo
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryId", .Id, ModEnums.FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryCode", .Code, ModEnums.FieldType.Clave))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryDescription", .Description, ModEnums.FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryName", .Name, ModEnums.FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryParentId", .ParentId, ModEnums.FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryIsActive", (IIf(.IsActive, 1, 0)), ModEnums.FieldType.Numero))

                End With

                Return Functions.UpdateinBook("eProductCategory", FieldsValues, Nothing, ProductCategoryInfo.Id, ConnectionString)

            Else
                Throw New Exception("No se puede insertar un objeto nulo . ")
            End If

        Catch ex As Exception
            Dim StrException As String = String.Format("Error al actualizar un productos de la tabla. {0}", ex.Message)
            Console.WriteLine(StrException)
            Throw New Exception(StrException)

        End Try

    End Function


#End Region

#Region "Delete"

    ''' <summary>
    ''' Resolves the table from the given book id and deletes the rows with that category id,
    ''' returning whatever ExecuteScalar returns. When the table name is blank no statement runs and
    ''' the function ends with the Integer default 0.
    ''' </summary>
    Public Function Delete(BookId As Integer, CategoryId As Integer) As Integer

        Try
            ' Obtener la tabla de categorías desde la maestra.-
            Dim MaestraTable As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookId)
            If (MaestraTable IsNot Nothing) AndAlso (MaestraTable.Trim() <> String.Empty) Then
                ' The DELETE runs through ExecuteScalar, so the value returned is that call's
                ' scalar result, not a count taken from the rows.
                Return SqlHelper.ExecuteScalar(String.Format("DELETE FROM {0} WHERE eProductCategoryId = {1}", MaestraTable, CategoryId), ConnectionString)
            End If
        Catch ex As Exception
            Dim StrException As String = ex.Message
            Console.WriteLine(StrException)
            ' The caller gets a new Exception whose message adds a fixed prefix to the original
            ' message.
            Throw New Exception(String.Format("Error al intenta borrar la categoría: {0}", StrException))
        End Try

    End Function

#End Region

#Region "Get by"

    ''' <summary>
    ''' Consulta las categorías buscando categorías que en alguno de sus campos
    ''' tenga el valor indicado. La búsqueda se hace de manera empotrada. para diferentes
    ''' combinaciones de campos por favor, utilizar el método FindBy()
    ''' </summary>
    ''' <param name="Category">Objeto de negocios para la categoría que se quie consultar.
    ''' Tenga encuenta que solo validará aquellos apos que diferenates de vacio,
    ''' en caso de cadenas, o mayores a cero para caso cde numeros.</param>
    ''' <returns>Lista de objetos de negocio con las categorias</returns>
    Public Function FindBy(Category As CLS_ProductCategoryInfo) As List(Of CLS_ProductCategoryInfo)

        ' Stays Nothing when Category is Nothing or no row matches, so callers get Nothing instead
        ' of an empty list.
        Dim CategoriesList As List(Of CLS_ProductCategoryInfo) = Nothing

        Try
            If Category IsNot Nothing Then

                ' Obtener la tabla de categorías:
                Dim CategoriesTable As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName("eProductCategory")

                If Not String.IsNullOrEmpty(CategoriesTable) Then

                    ' A freshly built entity supplies the default values; only properties of
                    ' Category that differ from these defaults become search conditions.
                    Dim CategoryInfoParam As New CLS_ProductCategoryInfo()
                    Dim CombinatoriaString As New Text.StringBuilder

                    With Category
                        ' The comparison ignores letter case, so a Code that differs from the
                        ' default only in case adds no condition.
                        If (String.Compare(.Code, CategoryInfoParam.Code, True) <> 0) Then
                            ' " OR " goes in only when a condition is already present, so the
                            ' first condition never has a leading operator.
                            If CombinatoriaString.ToString.Trim <> String.Empty Then
                                CombinatoriaString.Append(" OR ")

                            End If
                            ' Single quotes are doubled so the value stays inside the SQL literal,
                            ' and % on both sides makes LIKE match the value anywhere in the
                            ' column.
                            CombinatoriaString.AppendFormat("{0} like'%{1}%'", "eProductCategoryCode", Replace(.Code, "'", "''"))

                        End If

                        If (String.Compare(.Description, CategoryInfoParam.Description, True) <> 0) Then
                            If CombinatoriaString.ToString.Trim <> String.Empty Then
                                CombinatoriaString.Append(" OR ")
                            End If
                            CombinatoriaString.AppendFormat("{0} like'%{1}%'", "eProductCategoryDescription", Replace(.Description, "'", "''"))
                        End If

                        ' Numeric properties use exact equality, not LIKE.
                        If (.Id <> CategoryInfoParam.Id) Then
                            If CombinatoriaString.ToString.Trim <> String.Empty Then
                                CombinatoriaString.Append(" OR ")
                            End If
                            CombinatoriaString.AppendFormat("{0} ={1}", "eProductCategoryId", .Id)
                        End If

                        If (String.Compare(.Name, CategoryInfoParam.Name, True) <> 0) Then
                            If CombinatoriaString.ToString.Trim <> String.Empty Then
                                CombinatoriaString.Append(" OR ")
                            End If
                            CombinatoriaString.AppendFormat("{0} like'%{1}%'", "eProductCategoryName", Replace(.Name, "'", "''"))
                        End If

                        ' Example: Code "AB" and ParentId 5 on otherwise default input build
                        ' "eProductCategoryCode like'%AB%' OR eProductCategoryParentId =5".
                        If (.ParentId <> CategoryInfoParam.ParentId) Then
                            If CombinatoriaString.ToString.Trim <> String.Empty Then
                                CombinatoriaString.Append(" OR ")

                            End If
                            CombinatoriaString.AppendFormat("{0} ={1}", "eProductCategoryParentId", .ParentId)
                        End If


                    End With
                    ' The trailing "1 = 1" always gives WHERE a valid expression. When no property
                    ' differs, the clause is just "1 = 1", so every row is returned. Since 1 = 1
                    ' is true, "… OR x AND 1 = 1" matches the same rows as the OR list alone.
                    If CombinatoriaString.ToString().Trim() <> String.Empty Then
                        CombinatoriaString.Append(" AND 1 = 1")
                    Else
                        CombinatoriaString.Append(" 1 = 1")

                    End If


                    ' Results are ordered by category name, and the query uses the global system
                    ' connection string instead of the ConnectionString property.
                    Dim CategoriesDataTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} ORDER BY {2}", CategoriesTable,
                                                                                                      CombinatoriaString.ToString(),
                                                                                                      "eProductCategoryName"
                                                                                                      ), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                    If (CategoriesDataTable IsNot Nothing) AndAlso (CategoriesDataTable.Rows.Count > 0) Then
                        CategoriesList = New List(Of CLS_ProductCategoryInfo)
                        For Each Row As DataRow In CategoriesDataTable.Rows
                            ' Rows whose code column is DBNull are left out of the list.
                            If Not IsDBNull(Row("eProductCategoryCode")) Then
                                CategoriesList.Add(GetEntityObject(Row))
                            End If

                        Next
                    End If
                Else
                    ' Reached when CLS_MAESTRA yields no table name for the category book.
                    Throw New Exception("No tiene privilegios para utilizar esta funcionalidad ")
                End If
            End If
        Catch ex As Exception
            ' Errors are rethrown without adding a message or logging them.
            Throw ex
        End Try

        Return CategoriesList
    End Function

#End Region

#Region "MULTIBOOKS"

#Region "READ"

    ''' <summary>Consulta la tabla para las categorías de menu de acceso a otros módulos del sistema. 
    '''Obtiene los valores del nombre de la categoria a mostrar y del valor a retornar</summary>
    Public Function GetSimpleHelpTable() As DataTable
        ' Returns only the name and parent-id columns of every category row, with no filter and no
        ' ordering, as the raw DataTable from SqlHelper.
        Dim SimpleHelpTable As DataTable = Nothing

        Try
            Dim ProductCategoryTable As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName("eProductCategory")
            ' A null or empty table name leads to the exception below, which the Catch wraps again
            ' with its own prefix.
            If (Not String.IsNullOrEmpty(ProductCategoryTable)) Then

                Dim ProductCategoryDataTable As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT {0}, {1} FROM {2} ",
                                                                                                           "eProductCategoryName",
                                                                                                           "eProductCategoryParentId",
                                                                                                           ProductCategoryTable),
                                                                                                        ConnectionString)
                SimpleHelpTable = ProductCategoryDataTable

            Else
                Throw New Exception("No tiene privilegios para utilizar esta funcionalidad")
            End If

        Catch ex As Exception
            ' Whatever fails, whether the table lookup, the query or the missing table name,
            ' reaches the caller as a plain Exception with this prefix.
            Dim ExceptionMessage As String = "Error al obtener información. " + ex.Message
            Console.WriteLine(ExceptionMessage)
            Throw New Exception(ExceptionMessage)
        End Try

        Return SimpleHelpTable
    End Function

#End Region

#Region "INSERT"

    ''' <summary>Inserta una categoría en el libro indicado</summary>
    Public Function Insert(BookId As Integer, ProductCategoryInfo As CLS_ProductCategoryInfo) As Int32

        ' Builds the same five field values as the parameterless-book Insert but passes BookId to
        ' InsertinBook, so the record goes to the book the caller chose; Id is never sent and a
        ' Nothing entity raises an exception.
        If ProductCategoryInfo IsNot Nothing Then

            Dim FieldsValues As New List(Of CLS_FieldValues)
            With ProductCategoryInfo

                FieldsValues.Add(New CLS_FieldValues("eProductCategoryCode", .Code, ModEnums.FieldType.Clave))
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryDescription", .Description, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryName", .Name, ModEnums.FieldType.Texto))
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryParentId", .ParentId, ModEnums.FieldType.Numero))
                ' The same 1 and 0 encoding as in the other Insert, so any book's rows read back
                ' the same way in GetEntityObject.
                FieldsValues.Add(New CLS_FieldValues("eProductCategoryIsActive", (IIf(.IsActive, 1, 0)), ModEnums.FieldType.Numero))

            End With

            Return Functions.InsertinBook(BookId, FieldsValues, Nothing, ConnectionString)
        Else
            Throw New Exception("No se puede insertar un objeto nulo . ")
        End If

    End Function

#End Region

#Region "UPDATE"
    ''' <summary>Actualiza la categoría en el libro indicado</summary>
    Public Function Update(BookId As Integer, ProductCategoryInfo As CLS_ProductCategoryInfo) As Int32

        Try

            ' Like the other Update, but with the target book chosen by BookId. The id is sent
            ' both as a field and as the key argument, and any error comes back as a new Exception
            ' with a prefixed message.
            If ProductCategoryInfo IsNot Nothing Then

                Dim FieldsValues As New List(Of CLS_FieldValues)
                With ProductCategoryInfo
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryId", .Id, ModEnums.FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryCode", .Code, ModEnums.FieldType.Clave))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryDescription", .Description, ModEnums.FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryName", .Name, ModEnums.FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryParentId", .ParentId, ModEnums.FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("eProductCategoryIsActive", (IIf(.IsActive, 1, 0)), ModEnums.FieldType.Numero))

                End With

                Return Functions.UpdateinBook(BookId, FieldsValues, Nothing, ProductCategoryInfo.Id, ConnectionString)

            Else
                Throw New Exception("No se puede insertar un objeto nulo . ")
            End If

        Catch ex As Exception
            Dim StrException As String = String.Format("Error al actualizar un productos de la tabla. {0}", ex.Message)
            Console.WriteLine(StrException)
            Throw New Exception(StrException)

        End Try

    End Function

#End Region

#End Region

#End Region

End Class
End Namespace
