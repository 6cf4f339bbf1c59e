' Reads and writes series records, including each series' next folio number, in a header table
' whose physical name CLS_MAESTRA resolves from BookName. Every method resolves that name first
' and then runs SQL through SqlHelper with the shared ConnectionString. The Id and series lookups
' both hand their first matching row to the DataRow overload, which is the single place where
' columns are mapped to CLS_MatriculaInfo. Insert and Update build a CLS_FieldValues list and
' delegate persistence to DataLayer.Functions. GetFolio reads the counter and UpdateFol increments
' it as separate statements.
Option Strict On
Option Explicit On

Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook.DataLayer.InternalBooks
Public Class CLS_MatriculaDal
#Region "Constantes"
    ''' <summary>
    ''' Logical book key passed to GetHeaderTableName and to InsertinBook/UpdateinBook; the real
    ''' table name is looked up at call time rather than fixed here.
    ''' </summary>
    Public Const BookName As String = "iMatriculaConfig"
#End Region
#Region "Propiedades"
    ''' <summary>
    ''' Used both to build CLS_MAESTRA and for every SqlHelper call, so setting it after
    ''' construction redirects all of them.
    ''' </summary>
    Public Property ConnectionString As String
#End Region
#Region "Constructores"
    Public Sub New()
        ConnectionString = String.Empty
        ' ConnectionString stays String.Empty unless GLOBAL.CONFIG exists and carries a non-empty
        ' system connection string.
        If [GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End If
    End Sub
#End Region
#Region "Metodos"
    ''' <summary>
    ''' Consulta un libro por el Id
    ''' </summary>
    ''' <param>Identificador del registro</param>
    ''' <returns>Objeto de tipo CLS_MatriculaInfo</returns>    
    ''' <history>Creado (17/Nov/2021)</history>
    Public Function GetMatriculas(ByVal Id As Integer) As CLS_MatriculaInfo
        ' Stays Nothing and is returned when the query yields no table or no rows.
        Dim Libro As CLS_MatriculaInfo = Nothing
        Try
            Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim TableName As String = Maestra.GetHeaderTableName(BookName)
            ' Id is an Integer, so it is formatted as a bare numeric literal; for example, Id = 5
            ' gives "WHERE ID = 5". Only the first returned row is mapped.
            Dim Table As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} = {2}", TableName, "ID", Id), ConnectionString)
            If Table IsNot Nothing Then
                If Table.Rows.Count > 0 Then
                    Return GetMatriculas(Table.Rows(0))
                End If
            End If
        Catch ex As Exception
            ' Rethrows as a plain Exception that carries only the original message.
            Dim MyError = ex.Message
            Console.WriteLine(String.Format("ERROR: {0}", ex.Message))
            Throw New Exception(MyError)
        End Try
        Return Libro
    End Function
    ''' <summary>
    ''' Consulta un libro por la serie
    ''' </summary>
    ''' <param>Serie del registro</param>
    ''' <returns>Objeto de tipo CLS_MatriculaInfo</returns>    
    ''' <history>Creado (18/Nov/2021)</history>
    Public Function GetMatriculas(ByVal serie As String) As CLS_MatriculaInfo
        Dim Libro As CLS_MatriculaInfo = Nothing
        Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim TableName As String = Maestra.GetHeaderTableName(BookName)
        ' Single quotes in the series are doubled, so O'Neil becomes 'O''Neil'. This overload has
        ' no Try, so errors from CLS_MAESTRA or SqlHelper reach the caller with their own type.
        Dim Table As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM " & TableName & " WHERE SERIE ='" & Replace(serie, "'", "''") & "' ORDER BY SERIE", ConnectionString)
        If Table IsNot Nothing Then
            If Table.Rows.Count > 0 Then
                Return GetMatriculas(Table.Rows(0))
            End If
        End If
        Return Libro
    End Function
    ''' <summary>
    ''' Maps columns by name. A DBNull column leaves that property at its default, so a null
    ''' SIGUIENTE_FOLIO yields NextFol = 0. A row that lacks any of the four columns throws on
    ''' indexing and is rethrown as a plain Exception.
    ''' </summary>
    Public Function GetMatriculas(ByVal Row As DataRow) As CLS_MatriculaInfo
        Try
            Dim ObjectInfo As New CLS_MatriculaInfo
            With ObjectInfo
                If Not IsDBNull(Row("Id")) Then .Id = CInt(Row("Id"))
                If Not IsDBNull(Row("SERIE")) Then .Serie = CType(Row("SERIE"), String)
                If Not IsDBNull(Row("DESCRIPCION")) Then .Descripcion = CType(Row("DESCRIPCION"), String)
                If Not IsDBNull(Row("SIGUIENTE_FOLIO")) Then .NextFol = CInt(Row("SIGUIENTE_FOLIO"))
            End With
            Return ObjectInfo
        Catch ex As Exception
            Dim MyError = ex.Message
            Console.WriteLine(String.Format("ERROR: {0}", ex.Message))
            Throw New Exception(MyError)
        End Try
    End Function
    ''' <summary>
    ''' Selects exactly the four columns that GetMatriculas(DataRow) reads, so rows from this table
    ''' can be passed straight to it.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
        Dim TableName As String = Maestra.GetHeaderTableName(BookName)
        Return SqlHelper.ExecuteDatatable(String.Format("SELECT {0}, {1}, {2}, {3} FROM {4}", "ID", "SERIE", "DESCRIPCION", "SIGUIENTE_FOLIO", TableName), ConnectionString)
    End Function

    ''' <summary>
    ''' Inserta la informacion en la tabla
    ''' </summary>    
    ''' <param>Objeto a insertar</param>    
    ''' <returns>Identificador del registro</returns> 
    ''' <history>Creado (17/Nov/2021)</history>
    Public Function Insert(ByVal MatriculaInfo As CLS_MatriculaInfo) As Integer
        Try
            ' Id is not among the fields; the record is addressed by Id only in Update, and
            ' InsertinBook's result is returned as the new identifier.
            Dim Fields As New List(Of CLS_FieldValues)
            With MatriculaInfo
                Fields.Add(New CLS_FieldValues("DESCRIPCION", .Descripcion, ModEnums.FieldType.Texto))
                ' NextFol is passed as text but tagged Numero, so the field type, not the .NET
                ' type, tells the helper how to write it.
                Fields.Add(New CLS_FieldValues("SIGUIENTE_FOLIO", CType(.NextFol, String), ModEnums.FieldType.Numero))
                Fields.Add(New CLS_FieldValues("SERIE", .Serie, ModEnums.FieldType.Texto))
            End With
            Return DataLayer.Functions.InsertinBook(BookName, Fields, Nothing, ConnectionString)
        Catch ex As Exception
            Console.WriteLine(String.Format("ERROR: {0}", ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Modifica la informacion en la tabla
    ''' </summary>    
    ''' <param>Objeto a modificar</param>    
    ''' <returns>Identificador del registro</returns> 
    ''' <history>Creado (17/Nov/2021)</history>
    Public Function Update(ByVal MatriculaInfo As CLS_MatriculaInfo) As Integer
        Try
            Dim Fields As New List(Of CLS_FieldValues)
            With MatriculaInfo
                Fields.Add(New CLS_FieldValues("DESCRIPCION", .Descripcion, ModEnums.FieldType.Texto))
                Fields.Add(New CLS_FieldValues("SIGUIENTE_FOLIO", CType(.NextFol, String), ModEnums.FieldType.Numero))
                Fields.Add(New CLS_FieldValues("SERIE", .Serie, ModEnums.FieldType.Texto))
            End With
            ' Writes the same three fields as Insert to the record whose key is MatriculaInfo.Id.
            Return DataLayer.Functions.UpdateinBook(BookName, Fields, Nothing, MatriculaInfo.Id, ConnectionString)
        Catch ex As Exception
            Console.WriteLine(String.Format("ERROR: {0}", ex.Message))
            Throw ex
        End Try
    End Function
    Public Function GetFolio(Serie As String) As Integer
        Try

            Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim TableName As String = Maestra.GetHeaderTableName(BookName)
            'SIGUIENTE_FOLIO
            Return CInt(SqlHelper.ExecuteScalar(String.Format("SELECT {0} FROM {1} WHERE {2} = '{3}'", "SIGUIENTE_FOLIO", TableName, "SERIE", Replace(Serie, "'", "''")), ConnectionString))
        Catch ex As Exception
            Console.WriteLine(String.Format("ERROR: {0}", ex.Message))
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function UpdateFol(Serie As String) As Integer
        Try

            Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim TableName As String = Maestra.GetHeaderTableName(BookName)
            'SIGUIENTE_FOLIO
            Return CInt(SqlHelper.ExecuteNonQuery(String.Format("UPDATE {0} SET {1} = {2} + 1 WHERE {3} = '{4}'", TableName, "SIGUIENTE_FOLIO", "SIGUIENTE_FOLIO", "SERIE", Replace(Serie, "'", "''")), ConnectionString))
        Catch ex As Exception
            Console.WriteLine(String.Format("ERROR: {0}", ex.Message))
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Function DescuentaFolio(Serie As String) As Integer
        Try

            Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim TableName As String = Maestra.GetHeaderTableName(BookName)
            ' Lowers FOLIO_ACTUAL by one only on rows of that series with IMPRESO = 1 and CFD
            ' other than 1, and returns how many rows changed.
            Return CInt(SqlHelper.ExecuteNonQuery("UPDATE " & TableName & " SET FOLIO_ACTUAL = FOLIO_ACTUAL - 1 WHERE NOMBRE_SERIE = '" & Replace(Serie, "'", "''") & "' AND IMPRESO = 1 AND CFD <> 1", ConnectionString))
        Catch ex As Exception
            Console.WriteLine(String.Format("ERROR: {0}", ex.Message))
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Builds and returns T-SQL text without executing it; the caller decides where to run it.
    ''' </summary>
    Public Function GetOrCreateFolioScript(ByVal Serie As String) As String
        Try
            Dim Maestra As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim TableName As String = Maestra.GetHeaderTableName(BookName)
            Dim S As New StringBuilder

            S.AppendLine(String.Format("DECLARE @pSerieRef VARCHAR(20) = '{0}'", TableName, Replace(Serie, "'", "''")))
            S.AppendLine("")
            ' Checks sys.objects for a non-system user table whose name equals @pSerieRef.
            S.AppendLine("SELECT 'X' FROM sys.objects WHERE type_desc = 'USER_TABLE' AND name = @pSerieRef AND is_ms_shipped = 0")
            ' These two queries return the highest FOLIO_ACTUAL and the highest Folio recorded for
            ' the series.
            S.AppendLine(String.Format("SELECT MAX(FOLIO_ACTUAL) FROM {0} WHERE SERIE = '{1}'", TableName, Replace(Serie, "'", "''")))
            S.AppendLine(String.Format("SELECT MAX(Folio) FROM {0} WHERE SERIE = '{1}'", TableName, Replace(Serie, "'", "''")))
            S.AppendLine("IF @@ROWCOUNT = 0")
            S.AppendLine("")
            S.AppendLine("BEGIN")
            S.AppendLine("")
            S.AppendLine("END")
            S.AppendLine("/*")
            S.AppendLine(String.Format("    '{0}' LA TABLA DE SERIES NO EXISTE, SE DEBE CREAR LUEGO, ABAJO DEL FOLIO MAXIMO DE RECIBOS: */", BookName))
            ' Lists each folio of the series that has no row with Folio + 1, that is, the end of
            ' every consecutive run. For example, folios 1, 2, 3 and 5 yield 3 and 5. Each row
            ' carries the current user's initials as a constant column.
            S.AppendLine(String.Format(";WITH FoliosDoctos AS (SELECT Folio, SERIE FROM {0})", TableName))
            S.AppendLine(String.Format("SELECT D1.Folio, D1.SERIE, '{0}' FROM FoliosDoctos D1 WHERE D1.SERIE = '{1}'", [GLOBAL].gUsuario.Iniciales, Replace(Serie, "'", "''")))
            S.AppendLine(String.Format("AND NOT EXISTS(SELECT 'X' FROM {0} D3 WHERE D3.SERIE = '{1}' AND D3.Folio = D1.Folio + 1)", TableName, Replace(Serie, "'", "''")))
            S.AppendLine("")

            ' Assigning the function name and then returning it gives the same string either way.
            GetOrCreateFolioScript = S.ToString
            Return GetOrCreateFolioScript
        Catch ex As Exception
            Console.WriteLine(String.Format("ERROR: {0}", ex.Message))
            Throw New Exception(ex.Message)
        End Try
    End Function
#End Region
End Class
End Namespace
