' Reads, inserts, updates and searches template header page records stored in the book named by
' BookName. Reads find the book's header table through Functions.GetHeaderTableName and query it
' on the system connection string. Every row is mapped by the DataRow overload of GetEntityObject,
' so all read paths share one column-to-property mapping. Writes build a list of column/value
' pairs and hand it to Functions.InsertinBook or UpdateinBook. Every method catches any exception,
' writes a Spanish message to the console and throws a new Exception carrying that message, so
' callers get the inner message text but not the original exception type.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]
Namespace eBook.DataLayer.InternalBooks
Public Class CLS_Template_HDR_Page
    Public Const BookName As String = "TemplatePages_Sist"

    ''' <summary>
    ''' Returns Nothing when no row has the given Id, rather than throwing; when several rows match,
    ''' only the first is mapped.
    ''' </summary>
    Public Shared Function GetEntityObject(PageId As Integer) As CLS_TemplateHeaderPageInfo
        Dim entity As CLS_TemplateHeaderPageInfo = Nothing

        Try
            Dim TableName As String = Functions.GetHeaderTableName(BookName)
            ' A null or empty table name means the book has no header table, so the lookup stops
            ' before any SQL is built.
            If String.IsNullOrEmpty(TableName) Then Throw New Exception($"No se encontró la tabla {TableName}")

            ' PageId is an Integer, so the interpolated text can only be digits and an optional
            ' minus sign.
            Dim table As DataTable = SQLDisconectedSchema.ExecuteDatatable($"SELECT * FROM {TableName} WHERE Id = {PageId}", CONFIG.SystemConnectionString)

            If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                entity = GetEntityObject(table.Rows(0))
            End If
        Catch ex As Exception
            Dim msg = $"Error al obtener la página: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return entity
    End Function

    ''' <summary>
    ''' A DBNull in Nombre or Descripcion becomes an empty string through ToString. A DBNull in
    ''' TemplateId or Orden leaves the entity's default value. A DBNull Id makes CInt throw, which
    ''' comes out as the wrapped exception.
    ''' </summary>
    Public Shared Function GetEntityObject(Row As DataRow) As CLS_TemplateHeaderPageInfo
        Dim entity As CLS_TemplateHeaderPageInfo = Nothing

        Try
            If Row IsNot Nothing Then
                entity = New CLS_TemplateHeaderPageInfo
                With entity
                    .Id = CInt(Row("Id"))
                    If Not IsDBNull(Row("TemplateId")) Then .TemplateId = CInt(Row("TemplateId"))
                    .Name = Row("Nombre").ToString.Trim
                    .Description = Row("Descripcion").ToString.Trim

                    If Not IsDBNull(Row("Orden")) Then _
                                            .Order = CInt(Row("Orden"))

                End With
            Else
                ' A Nothing row is an error, so this overload never returns Nothing to its caller.
                Throw New Exception($"El objeto es Nothing")
            End If

        Catch ex As Exception
            Dim msg = $"Error al leer la fila de la página: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return entity
    End Function

    ''' <summary>
    ''' Id is not sent, since the book assigns it; the return value is whatever InsertinBook
    ''' returns. Numeric fields travel as strings produced by CStr and are tagged Numero.
    ''' </summary>
    Public Shared Function Insert(Page As CLS_TemplateHeaderPageInfo) As Integer
        ' Declaracion de variables a usar
        Dim Values As List(Of Common.DataLayer.CLS_FieldValues)

        Dim result As Integer

        Try
            'Instanciar las variables
            If Page IsNot Nothing Then
                Values = New List(Of Common.DataLayer.CLS_FieldValues)

                With Page
                    Values.Add(New Common.DataLayer.CLS_FieldValues("Descripcion", .Description, ModEnums.FieldType.Texto))
                    Values.Add(New Common.DataLayer.CLS_FieldValues("Nombre", .Name, ModEnums.FieldType.Texto))
                    Values.Add(New Common.DataLayer.CLS_FieldValues("Orden", CStr(.Order), ModEnums.FieldType.Numero))
                    Values.Add(New Common.DataLayer.CLS_FieldValues("TemplateId", CStr(.TemplateId), ModEnums.FieldType.Numero))

                    result = Functions.InsertinBook(BookName, Values, Nothing)
                End With
            Else
                Throw New Exception($"El objeto es Nothing")
            End If

        Catch ex As Exception
            Dim msg = $"Error al guardar la página: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function

    Public Shared Function Update(Page As CLS_TemplateHeaderPageInfo) As Integer
        ' Declaracion de variables a usar
        Dim Values As List(Of Common.DataLayer.CLS_FieldValues)

        Dim result As Integer

        Try
            '  Instanciar las variables
            If Page IsNot Nothing Then
                Values = New List(Of Common.DataLayer.CLS_FieldValues)

                With Page
                    Values.Add(New Common.DataLayer.CLS_FieldValues("Id", CStr(.Id), ModEnums.FieldType.Numero))
                    Values.Add(New Common.DataLayer.CLS_FieldValues("Descripcion", .Description, ModEnums.FieldType.Texto))
                    Values.Add(New Common.DataLayer.CLS_FieldValues("Nombre", .Name, ModEnums.FieldType.Texto))
                    Values.Add(New Common.DataLayer.CLS_FieldValues("Orden", CStr(.Order), ModEnums.FieldType.Numero))
                    Values.Add(New Common.DataLayer.CLS_FieldValues("TemplateId", CStr(.TemplateId), ModEnums.FieldType.Numero))

                    ' Id is sent as a field value and also, as its absolute value, as the record
                    ' key: an Id of -7 sends the field "-7" and the key 7.
                    result = Functions.UpdateinBook(BookName, Values, Nothing, Math.Abs(.Id))
                End With
            Else
                Throw New Exception($"El objeto es Nothing")
            End If

        Catch ex As Exception
            Dim msg = $"Error al guardar la página: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Works as a query by example: each property that differs from a freshly constructed entity
    ''' adds an equality filter. For instance, a page with only TemplateId set to 3 gives "SELECT *
    ''' FROM &lt;table&gt; WHERE 1=1 AND TemplateId = 3 ORDER BY Orden". Returns Nothing, not an
    ''' empty list, when nothing matches or the table name is empty.
    ''' </summary>
    Public Shared Function FindBy(Page As CLS_TemplateHeaderPageInfo) As List(Of CLS_TemplateHeaderPageInfo)
        '  Declaracion de variables a usar
        Dim results As List(Of CLS_TemplateHeaderPageInfo) = Nothing
        Dim headerTabla As DataTable
        Dim sqlFields As StringBuilder
        Dim TableName As String
        Try
            If Page IsNot Nothing Then
                TableName = Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(TableName) Then
                    Dim NewPage As New CLS_TemplateHeaderPageInfo
                    ' "1=1" lets each filter start with AND, whether or not an earlier filter was
                    ' added.
                    sqlFields = New StringBuilder(" WHERE 1=1 ")

                    With Page
                        ' Text is compared trimmed and upper-cased against the default, so a value
                        ' that matches the default apart from case or spacing adds no filter. When
                        ' a filter is added, it uses the untrimmed value escaped by sqlEscape.
                        If .Description.Trim.ToUpper <> NewPage.Description.Trim.ToUpper Then sqlFields.Append(String.Format(" AND {0} = '{1}' ", "Descripcion", ModFunciones.sqlEscape(.Description)))
                        If .Id <> NewPage.Id Then sqlFields.Append(String.Format(" AND {0} = {1} ", "Id", ModFunciones.sqlEscape(CStr(.Id))))
                        If .Name.Trim.ToUpper <> NewPage.Name.Trim.ToUpper Then sqlFields.Append(String.Format(" AND {0} = '{1}' ", "Nombre", ModFunciones.sqlEscape(.Name)))
                        If .Order <> NewPage.Order Then sqlFields.Append(String.Format(" AND {0} = {1} ", "Orden", ModFunciones.sqlEscape(CStr(.Order))))
                        If .TemplateId <> NewPage.TemplateId Then sqlFields.Append(String.Format(" AND {0} = {1} ", "TemplateId", ModFunciones.sqlEscape(CStr(.TemplateId))))

                        ' Rows come back sorted by the Orden column, so the list keeps page order.
                        headerTabla = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} {1} ORDER BY {2}", TableName, sqlFields.ToString, "Orden"), CONFIG.SystemConnectionString)

                        If headerTabla IsNot Nothing AndAlso headerTabla.Rows.Count > 0 Then
                            results = New List(Of CLS_TemplateHeaderPageInfo)
                            For Each Row As DataRow In headerTabla.Rows
                                results.Add(GetEntityObject(Row))
                            Next
                        End If
                    End With
                End If
            Else
                ' A Nothing filter raises an error instead of returning every page.
                Throw New Exception($"La Pagina no puede ser Nothing")
            End If

        Catch ex As Exception
            Dim msg = $"Error al buscar páginas: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return results
    End Function


End Class
End Namespace
