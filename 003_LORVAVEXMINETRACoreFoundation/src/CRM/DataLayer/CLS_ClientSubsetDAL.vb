' Reads and writes client subset records, each holding a name, a description and a statement text,
' in the iCRM_ClientSubset book, whose physical header table name is looked up at run time. Reads
' build SQL text against that table and run it with the system connection string through the
' disconnected SQL helper, and GetEntityObject(DataRow) turns each returned row into an entity.
' Writes do not build SQL here; they pass field lists to the eBOOK insert and update functions.
' Every method catches any exception, writes a message to the console and throws a new exception
' that carries only that message text.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.Text
Namespace CRM.DataLayer
Public Class CLS_ClientSubsetDAL
    ''' <summary>
    ''' Book key passed to GetHeaderTableName and to the eBOOK insert and update calls, so all
    ''' methods here act on the same book.
    ''' </summary>
    Public Const BookName As String = "iCRM_ClientSubset"
    ''' <summary>
    ''' Loads one record by Id; when the query returns no rows the function ends without a Return
    ''' and so gives Nothing.
    ''' </summary>
    Shared Function GetEntityObject(ByVal Id As Integer) As CLS_ClientSubsetInfo
        Try
            ' Definir el nombre del header table name
            Dim headertable As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(headertable) Then Throw New Exception($"GetheadertableName devuelve un valor nulo, no se pudo obtener el nombre del header table name para el libro {BookName}")
            ' Id is an Integer, so it is placed straight into the SQL text without quotes; no
            ' deleted-row filter is applied here, unlike FindBy.
            Dim dt As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE ID = {1}", headertable, Id), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            ' Only the first row is mapped, and any error from the row mapping is already wrapped,
            ' so the rethrown message nests both texts.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return GetEntityObject(dt.Rows(0))
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener el objeto " & BookName & " : {0}.", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Maps one DataRow to an entity; the row must contain the Id, Nombre, Descripcion and
    ''' Sentencia columns or the indexer throws, and that error is wrapped below.
    ''' </summary>
    Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_ClientSubsetInfo
        Try
            If Row Is Nothing Then Throw New Exception($"El adaptador enviado llego vacio para la creacion del objeto")
            Dim ret As New CLS_ClientSubsetInfo
            With ret
                ' A DBNull Id leaves the entity's own initial Id in place.
                If Not IsDBNull(Row("Id")) Then .Id = Row("Id")
                ' DBNull.ToString gives an empty string, so null text columns become "" and never
                ' Nothing.
                .Nombre = Row("Nombre").ToString().Trim
                .Descripcion = Row("Descripcion").ToString().Trim
                .Sentencia = Row("Sentencia").ToString().Trim
            End With
            Return ret
        Catch ex As Exception
            Dim msg As String = String.Format("Error en la creacion del objeto " & BookName & " : {0}.", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' The Id is not sent, so the book assigns it; the return value is whatever InsertinBook gives
    ''' back.
    ''' </summary>
    Shared Function Insert(ByVal ViewConfig As CLS_ClientSubsetInfo) As Integer
        Try
            If ViewConfig Is Nothing Then Throw New Exception($"El objeto a insertar es nulo.")
            With ViewConfig
                Dim FieldValues As New List(Of CLS_FieldValues)
                FieldValues.Add(New CLS_FieldValues("Nombre", .Nombre, ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("Descripcion", .Descripcion, ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("Sentencia", .Sentencia, ModEnums.FieldType.Texto))
                Return eBOOK.DataLayer.Functions.InsertinBook(BookName, FieldValues, Nothing)
            End With
        Catch ex As Exception
            Dim msg As String = String.Format("Error en el momento de insertar el objeto " & BookName & " : {0}.", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Id goes both into the field list and as the record key argument, so the entity must already
    ''' carry the Id of an existing record.
    ''' </summary>
    Shared Function Update(ByVal ViewConfig As CLS_ClientSubsetInfo) As Integer
        Try
            If ViewConfig Is Nothing Then Throw New Exception($"El objeto a insertar es nulo.")
            With ViewConfig
                Dim FieldValues As New List(Of CLS_FieldValues)
                FieldValues.Add(New CLS_FieldValues("Id", .Id, ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("Nombre", .Nombre, ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("Descripcion", .Descripcion, ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("Sentencia", .Sentencia, ModEnums.FieldType.Texto))
                Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, FieldValues, Nothing, .Id)
            End With
        Catch ex As Exception
            Dim msg As String = String.Format("Error en el momento de actualizar el objeto " & BookName & " : {0}.", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Query by example: each property that differs from a freshly constructed CLS_ClientSubsetInfo
    ''' adds an equality condition, joined with AND. For example, if only Nombre differs and is
    ''' "Norte", the WHERE becomes "Nombre = 'Norte' AND CRM_Deleted = 'false'".
    ''' </summary>
    Shared Function FindBy(ByVal ViewConfig As CLS_ClientSubsetInfo) As List(Of CLS_ClientSubsetInfo)
        Try
            If ViewConfig Is Nothing Then Throw New Exception($"El objeto que se va a utilizar para buscar esta vació.")
            Dim headertable As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            ' Unlike the other readers, an unresolved table name returns Nothing here instead of
            ' throwing.
            If String.IsNullOrEmpty(headertable) Then Return Nothing
            Dim Defaults As New CLS_ClientSubsetInfo
            Dim clause As New StringBuilder
            With ViewConfig
                If .Id <> Defaults.Id Then
                    ' A separator is added only when a condition already exists, so the clause
                    ' never starts with AND.
                    If Not String.IsNullOrEmpty(clause.ToString.Trim) Then clause.Append(" AND ")
                    clause.Append(String.Format("{0} = {1}", "Id", .Id))
                End If
                ' The test against the default trims and ignores case, but the value put into the
                ' SQL is the untrimmed original, passed through sqlEscape.
                If .Nombre.Trim.ToUpper <> Defaults.Nombre.Trim.ToUpper Then
                    If Not String.IsNullOrEmpty(clause.ToString.Trim) Then clause.Append(" AND ")
                    clause.Append(String.Format("{0} = '{1}'", "Nombre", LORVAVEX.EVRERA.Funciones.sqlEscape(.Nombre)))
                End If
                If .Descripcion.Trim.ToUpper <> Defaults.Descripcion.Trim.ToUpper Then
                    If Not String.IsNullOrEmpty(clause.ToString.Trim) Then clause.Append(" AND ")
                    clause.Append(String.Format("{0} = '{1}'", "Descripcion", LORVAVEX.EVRERA.Funciones.sqlEscape(.Descripcion)))
                End If
                If .Sentencia.Trim.ToUpper <> Defaults.Sentencia.Trim.ToUpper Then
                    If Not String.IsNullOrEmpty(clause.ToString.Trim) Then clause.Append(" AND ")
                    clause.Append(String.Format("{0} = '{1}'", "Sentencia", LORVAVEX.EVRERA.Funciones.sqlEscape(.Sentencia)))
                End If
            End With
            ' The deleted filter is always added, so a probe with every property left at its
            ' default returns all rows that are not deleted.
            If Not String.IsNullOrEmpty(clause.ToString) Then clause.Append(" AND ")
            clause.Append("CRM_Deleted = 'false'")
            Dim dt As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1} ORDER BY {2} ", headertable, clause.ToString, "Id"), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            ' No matching rows gives Nothing, not an empty list, so callers must check for
            ' Nothing.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Dim ret As New List(Of CLS_ClientSubsetInfo)
                For Each Row As DataRow In dt.Rows
                    ret.Add(GetEntityObject(Row))
                Next
                Return ret
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al buscar los elementos en el libro " & BookName & " : {0}.", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns every column and every row of the book table, deleted ones included, as a DataTable
    ''' for display.
    ''' </summary>
    Shared Function GetSimpleReport() As DataTable
        Try
            ' Validar el nombre  de la tabla del libro
            Dim headertable As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(headertable) Then Throw New Exception($"GetheadertableName devuelve un valor nulo, no se pudo obtener el nombre del header table name para el libro {BookName}")

            Dim sQry As New System.Text.StringBuilder
            sQry.AppendLine(String.Format("SELECT * FROM {0}", headertable))

            Dim dt As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sQry.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Return dt
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener el reporte de elementos que se visualizan en el " & BookName & " : {0}.", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns only Id and Nombre for every row, deleted ones included, for lookup helpers.
    ''' </summary>
    Shared Function GetSimpleHelpTable() As DataTable
        Try
            ' Validar el nombre  de la tabla del libro
            Dim headertable As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If String.IsNullOrEmpty(headertable) Then Throw New Exception($"GetheadertableName devuelve un valor nulo, no se pudo obtener el nombre del header table name para el libro {BookName}")

            Dim sQry As New System.Text.StringBuilder
            sQry.AppendLine(String.Format("SELECT {0},{1} FROM {2}", "Id", "Nombre", headertable))

            Dim dt As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sQry.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Return dt
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener el reporte de elementos para las ayudas del " & BookName & " : {0}.", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' An instance method, unlike the rest of the class, so it needs an object of the class to be
    ''' called.
    ''' </summary>
    Function GetDefaultViewQuery() As String
        Dim ret As String = String.Empty
        Try
            Dim MAIN_TABLE As String = eBOOK.DataLayer.Functions.GetHeaderTableName("iCRM_Clients")
            Dim CLIENT_SUBSET_RELASIONS_TABLE As String = eBOOK.DataLayer.Functions.GetHeaderTableName("iCRM_ClientSubsetRelation")
            Dim CLIENT_SUBSET_TABLE As String = eBOOK.DataLayer.Functions.GetHeaderTableName("iCRM_ClientSubset")
            ' The query is built only when all three book table names resolve; otherwise the
            ' method returns an empty string without throwing.
            If Not String.IsNullOrEmpty(MAIN_TABLE) AndAlso Not String.IsNullOrEmpty(CLIENT_SUBSET_RELASIONS_TABLE) AndAlso Not String.IsNullOrEmpty(CLIENT_SUBSET_TABLE) Then
                Dim strQuery As New StringBuilder
                strQuery.AppendFormat("", "Id", "", "")
                strQuery.AppendFormat("", "", "", "")
                strQuery.AppendFormat("", MAIN_TABLE)
                strQuery.AppendFormat("", CLIENT_SUBSET_RELASIONS_TABLE, "")
                strQuery.AppendFormat("", CLIENT_SUBSET_TABLE, "")
                strQuery.AppendFormat("", "", "Id")
                ret = strQuery.ToString
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener el query por defecto del libro " & BookName & " : {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return ret
    End Function

End Class
End Namespace
