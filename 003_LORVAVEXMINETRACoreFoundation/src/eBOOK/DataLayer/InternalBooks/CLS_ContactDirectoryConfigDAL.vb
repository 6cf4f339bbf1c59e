' Reads and writes directory configuration records kept in the book named by BookName. Each call
' looks up that book's physical table through CLS_MAESTRA.GetHeaderTableName, using the instance's
' ConnectionString. Lookups by Id, by Code or by a filter object run SQL against that table. Each
' returned DataRow is mapped into a CLS_ContactDirectoryConfigInfo by the DataRow overload of
' GetDirectoryConfig. Insert first asks GetId whether the Code is already taken, then hands the
' field list to Functions.InsertinBook, while Update and Delete work by Id. ConnectionString must
' be set before any data method runs, either by the constructor or by the caller.
Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.InternalBooks
Public Class CLS_ContactDirectoryConfigDAL
    Public Const BookName As String = "iDirectoryConfig"
    ''' <summary>
    ''' Every method passes this value on to CLS_MAESTRA and SqlHelper, so it has to point at the
    ''' database that holds the book's header table.
    ''' </summary>
    Public Property ConnectionString As String

    Public Sub New()
        ' The system connection string is copied only when the global configuration exists and
        ' holds a non-empty value; otherwise ConnectionString stays Nothing until the caller
        ' assigns it.
        If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
            Me.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Shared mapper for the Id and Code lookups and for FindBy; a Nothing row is refused with an
    ''' exception rather than returning Nothing.
    ''' </summary>
    Public Function GetDirectoryConfig(Row As DataRow) As CLS_ContactDirectoryConfigInfo
        If Row Is Nothing Then
            Throw New Exception("ContactDirectoryConfigDAL.GetDirectoryConfig >> No es posible obtener un elemento que no existe...")
        Else
            Dim ConfigInfo As New CLS_ContactDirectoryConfigInfo
            With ConfigInfo
                ' Columns that may be DBNull are skipped, so the property keeps whatever default a
                ' new CLS_ContactDirectoryConfigInfo holds.
                If Not IsDBNull(Row.Item("BookId")) Then
                    .BookId = Row.Item("BookId")
                End If
                ' Code and Name are assigned without a DBNull check, so the row must carry a value
                ' in both columns for the mapping to succeed.
                .Code = Row.Item("Code")
                If Not IsDBNull(Row.Item("Description")) Then
                    .Description = Row.Item("Description")
                End If
                If Not IsDBNull(Row.Item("Id")) Then
                    .Id = Row.Item("Id")
                End If
                If Not IsDBNull(Row.Item("IsPublic")) Then
                    .IsPublic = Row.Item("IsPublic")
                End If
                .Name = Row.Item("Name")
            End With
            Return ConfigInfo
        End If
    End Function
    ''' <summary>
    ''' Returns Nothing when the query yields no table or no rows, and maps only the first row
    ''' otherwise; for Id 7 the statement is SELECT * FROM &lt;table&gt; WHERE Id = 7.
    ''' </summary>
    Public Function GetDirectoryConfig(Id As Integer) As CLS_ContactDirectoryConfigInfo
        Dim Result As CLS_ContactDirectoryConfigInfo = Nothing
        Dim MaestraDAL As eBook.DataLayer.CLS_MAESTRA = New eBook.DataLayer.CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim TableName = MaestraDAL.GetHeaderTableName(CLS_ContactDirectoryConfigDAL.BookName)
        Dim Table = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = {2}", TableName, "Id", Id), Me.ConnectionString)
        If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
            Result = GetDirectoryConfig(Table.Rows.Item(0))
        End If
        Return Result
    End Function
    Public Function GetDirectoryConfig(Code As String) As CLS_ContactDirectoryConfigInfo
        Dim Result As CLS_ContactDirectoryConfigInfo = Nothing
        Dim MaestraDAL As eBook.DataLayer.CLS_MAESTRA = New eBook.DataLayer.CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim TableName = MaestraDAL.GetHeaderTableName(CLS_ContactDirectoryConfigDAL.BookName)
        ' Single quotes in the code are doubled before the value goes inside the quoted literal,
        ' so O'Neil is sent as 'O''Neil'.
        Dim Table = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = '{2}'", TableName, "Code", Replace(Code, "'", "''")), Me.ConnectionString)
        If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
            Result = GetDirectoryConfig(Table.Rows.Item(0))
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Either returns True or throws; any failed check is caught, written to the console with its
    ''' detail and rethrown as a new exception, so callers never see False.
    ''' </summary>
    Public Function ConfigurationIsValid(ConfigurationInfo As CLS_ContactDirectoryConfigInfo) As Boolean
        Try
            If ConfigurationInfo Is Nothing Then
                Throw New Exception("Objeto no asignado")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.BookId) Then
                Throw New Exception("BookId sin Asignar")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Code) Then
                Throw New Exception("Code sin Asignar")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Id) Then
                Throw New Exception("Id sin Asignar")
            End If
            If String.IsNullOrEmpty(ConfigurationInfo.Name) Then
                Throw New Exception("Name sin Asignar")
            End If
            Return True
        Catch ex As Exception
            Dim msg = String.Format("ContactDirectoryConfigDAL.ConfigurationIsValid >> Se ha producido un error de validación al crear la configuración del directorio personal" & vbLf & " -Detalle del error: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Eliminar una Configuración
    ''' </summary>
    ''' <param name="ConfigurationID">Id de la configuración a eliminar</param>
    ''' <returns>Id del item eliminado</returns>
    Public Function Delete(ConfigurationID As Integer) As Integer
        ' When the table name cannot be resolved, no statement is sent and 0 is returned;
        ' otherwise the scalar result of the DELETE is converted to Integer.
        Dim MaestraDAL As eBook.DataLayer.CLS_MAESTRA = New eBook.DataLayer.CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim Result = 0
        Dim Tabla = MaestraDAL.GetHeaderTableName(CLS_ContactDirectoryConfigDAL.BookName)
        If Not String.IsNullOrEmpty(Tabla) Then
            Result = SqlHelper.ExecuteScalar(String.Format("DELETE FROM {0} WHERE {1} = {2}", Tabla, "Id", ConfigurationID), Me.ConnectionString)
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Actualiza una Configuración Existente
    ''' </summary>
    ''' <param name="DirectoryConfigInfo"></param>
    ''' <returns></returns>
    Public Function Update(DirectoryConfigInfo As CLS_ContactDirectoryConfigInfo) As Integer
        Try
            ' Field order and types match those in Insert; Id is not in the list because
            ' UpdateinBook receives it separately as the key of the row to change.
            Dim Lista As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
            With DirectoryConfigInfo
                Lista.Add(New CLS_FieldValues("BookId", CStr(.BookId), eBook.DataLayer.ModEnums.FieldType.Numero))
                Lista.Add(New CLS_FieldValues("Code", .Code, eBook.DataLayer.ModEnums.FieldType.Texto))
                Lista.Add(New CLS_FieldValues("Description", .Description, eBook.DataLayer.ModEnums.FieldType.Texto))
                ' IsPublic is stored as the number 1 or 0 and typed as Numero, so True becomes
                ' "1".
                Lista.Add(New CLS_FieldValues("IsPublic", CStr(IIf(.IsPublic, 1, 0)), eBook.DataLayer.ModEnums.FieldType.Numero))
                Lista.Add(New CLS_FieldValues("Name", .Name, eBook.DataLayer.ModEnums.FieldType.Texto))
            End With
            Dim resultado = eBook.DataLayer.Functions.UpdateinBook(CLS_ContactDirectoryConfigDAL.BookName, Lista, Nothing, DirectoryConfigInfo.Id, Me.ConnectionString)
            Return resultado
        Catch ex As Exception
            Dim msg = String.Format("ContactDirectoryConfigDAL.Update >> Se ha producido un error al actualiza la configuración del directorio personal" & vbLf & " -Detalle del error: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Inserta una Nueva Configuración de Directorio
    ''' </summary>
    ''' <param name="DirectoryConfigInfo"></param>
    ''' <returns></returns>
    Public Function Insert(DirectoryConfigInfo As CLS_ContactDirectoryConfigInfo) As Integer
        Try
            Dim Result As Integer
            ' GetId yields 0 when no row has this Code, so a positive Id means the code is already
            ' used, and the insert is refused with an exception that the Catch logs and rethrows.
            If GetId(DirectoryConfigInfo.Code) <= 0 Then
                Dim Lista As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                With DirectoryConfigInfo
                    Lista.Add(New CLS_FieldValues("BookId", CStr(.BookId), eBook.DataLayer.ModEnums.FieldType.Numero))
                    Lista.Add(New CLS_FieldValues("Code", .Code, eBook.DataLayer.ModEnums.FieldType.Texto))
                    Lista.Add(New CLS_FieldValues("Description", .Description, eBook.DataLayer.ModEnums.FieldType.Texto))
                    Lista.Add(New CLS_FieldValues("IsPublic", CStr(IIf(.IsPublic, 1, 0)), eBook.DataLayer.ModEnums.FieldType.Numero))
                    Lista.Add(New CLS_FieldValues("Name", .Name, eBook.DataLayer.ModEnums.FieldType.Texto))
                End With
                ' The Integer returned by InsertinBook is passed straight back to the caller.
                Result = eBook.DataLayer.Functions.InsertinBook(CLS_ContactDirectoryConfigDAL.BookName, Lista, Nothing, Me.ConnectionString)
            Else
                Throw New Exception("Ya existe una configuración con este código en nuestra base de datos.")
            End If
            Return Result
        Catch ex As Exception
            Console.WriteLine(String.Format("ContactDirectoryConfigDAL.Insert >> No es posible crear una configuración de directorio" & vbLf & "{0}", ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Obtener el Id de una configuración de la BD
    ''' </summary>
    ''' <param name="DirectoryCode"></param>
    ''' <returns></returns>
    Public Function GetId(DirectoryCode As String) As Integer
        Dim ConfDAL As eBook.DataLayer.CLS_MAESTRA = New eBook.DataLayer.CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim tableconf = ConfDAL.GetHeaderTableName(CLS_ContactDirectoryConfigDAL.BookName)
        Dim Result As Integer
        ' An unresolved table name is treated as a configuration error and throws, unlike Delete,
        ' which quietly returns 0.
        If Not String.IsNullOrEmpty(tableconf) Then
            Dim id = SqlHelper.ExecuteScalar(String.Format("SELECT Id FROM {0} WHERE {1} = '{2}'", tableconf, "Code", Replace(DirectoryCode, "'", "''")), Me.ConnectionString)
            ' When no row matches, ExecuteScalar gives Nothing and Result keeps its default 0,
            ' which is the value Insert relies on to allow a new code.
            If id IsNot Nothing Then
                Result = id
            End If
        Else
            Throw New Exception(String.Format("No es posible setear la tabla de configuraciones del directorio {0}", CLS_ContactDirectoryConfigDAL.BookName)) 'no se ha configurado correctamente la tabla del libro de configuraciones
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Obtener una tabla simple de Ayuda
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Dim ConfDAL As eBook.DataLayer.CLS_MAESTRA = New eBook.DataLayer.CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim tableconf = ConfDAL.GetHeaderTableName(CLS_ContactDirectoryConfigDAL.BookName)
        ' The format indices are out of order on purpose to match the argument order:
        ' {0},{1},{2},{4},{5} pick Id, Code, Name, BookId and IsPublic, and {3} places the table
        ' name after FROM.
        Dim result = SqlHelper.ExecuteDatatable(String.Format("SELECT {0},{1},{2},{4},{5} FROM {3}", "Id", "Code", "Name", tableconf, "BookId", "IsPublic"), Me.ConnectionString)
        Return result
    End Function
    Public Function FindBy(DirectoryConfigInfo As CLS_ContactDirectoryConfigInfo) As List(Of CLS_ContactDirectoryConfigInfo)
        ' A Nothing filter is refused; to list every record, pass a new object whose properties
        ' all hold their defaults.
        If DirectoryConfigInfo Is Nothing Then
            Throw New Exception("ContactDirectoryConfigDAL.FindBy >> Se debe enviar un objeto para buscar configuraciones")
        End If
        ' Starting from (1=1) lets each condition be appended with AND without tracking whether it
        ' is the first; if only Code is "DIR", the clause becomes (1=1) AND (Code = 'DIR').
        Dim where As String = "(1=1)"
        ' A property becomes a filter only when it differs from what a freshly constructed object
        ' holds, so a value equal to that default can never be searched for.
        Dim DefaultInfo As New CLS_ContactDirectoryConfigInfo
        With DirectoryConfigInfo
            If .BookId <> DefaultInfo.BookId Then
                where &= String.Format(" AND ({0} = {1})", "BookId", .BookId)
            End If
            ' Text properties are compared with their defaults ignoring case, then escaped through
            ' Funciones.sqlEscape before being quoted into the clause.
            If String.Compare(.Code, DefaultInfo.Code, True) <> 0 Then
                where &= String.Format(" AND ({0} = '{1}')", "Code", Funciones.sqlEscape(.Code))
            End If
            If String.Compare(.Description, DefaultInfo.Description, True) <> 0 Then
                where &= String.Format(" AND ({0} = '{1}')", "Description", Funciones.sqlEscape(.Description))
            End If
            If .Id <> DefaultInfo.Id Then
                where &= String.Format(" AND ({0} = {1})", "Id", .Id)
            End If
            If String.Compare(.Name, DefaultInfo.Name, True) <> 0 Then
                where &= String.Format(" AND ({0} = '{1}')", "Name", Funciones.sqlEscape(.Name))
            End If
        End With

        Dim MaestraDAL As eBook.DataLayer.CLS_MAESTRA = New eBook.DataLayer.CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim Tablename = MaestraDAL.GetHeaderTableName(CLS_ContactDirectoryConfigDAL.BookName)
        ' Unlike the single-record lookups, an unresolved table name throws here instead of
        ' sending a query.
        If String.IsNullOrEmpty(Tablename) Then
            Throw New Exception(String.Format("ContactDirectoryConfigDAL.FindBy >> Repositorio no encontrado {0}", CLS_ContactDirectoryConfigDAL.BookName))
        End If
        ' Rows come back ordered by Code, and each one is mapped by the DataRow overload of
        ' GetDirectoryConfig; no match gives an empty list, not Nothing.
        Dim Table = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} ORDER BY {2}", Tablename, where, "Code"), Me.ConnectionString)
        Dim Result = New List(Of CLS_ContactDirectoryConfigInfo)
        If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
            For Each Row As DataRow In Table.Rows
                Result.Add(GetDirectoryConfig(Row))
            Next
        End If

        Return Result
    End Function
    Public Function GetSimpleHelpTable(Bookid As Integer) As DataTable
        Dim MaestraDAL As eBook.DataLayer.CLS_MAESTRA = New eBook.DataLayer.CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        ' Resolves the table from the numeric book id passed in rather than from BookName, so this
        ' overload reads whichever book the caller names.
        Dim TableName = MaestraDAL.GetHeaderTableName(Bookid)
        ' Returns a single column named Code that joins each row's code and name with " - "; Code
        ' A1 and Name Norte give "A1 - Norte".
        Dim Table = SqlHelper.ExecuteDatatable("SELECT " &
                                               " courier.Code || ' - ' || courier.Name as [Code]" &
                                               " FROM " & String.Format("{0} as courier", TableName),
                                               Me.ConnectionString)
        Return Table
    End Function
End Class
End Namespace
