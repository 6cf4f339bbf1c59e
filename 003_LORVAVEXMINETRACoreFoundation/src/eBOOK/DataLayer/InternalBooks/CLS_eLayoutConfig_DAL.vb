' Reads and writes records of the "eLayoutConfig" book, whose columns hold a name, description,
' file extension, separation type, separator, line ending and decimal separator. A read resolves
' the physical table name through CLS_MAESTRA from BookName, selects by Id and maps the first row
' with FillWithDataRow. A write turns the entity into column, value and type triples in
' Format_SaveData and hands them to Functions.InsertinBook or UpdateinBook. Every call uses the
' one ConnectionString property, filled from global config at construction when available. Each
' failure is rethrown as a plain Exception that wraps the inner message.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_eLayoutConfig_DAL
        ''' <summary>
        ''' The same book name keys the table-name lookup and the Insert and Update helper calls, so
        ''' it must match the book registered in the master data.
        ''' </summary>
        Public Const BookName As String = "eLayoutConfig"

        Public Sub New()
            ' Both the global config and a non-empty connection string are required. Otherwise
            ' ConnectionString stays Nothing, and the caller must assign it before any read or
            ' write.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        Public Property ConnectionString As String

#Region "Lectura"

        ''' <summary>
        ''' Returns Nothing when the query gives no table or no rows. If several rows share the Id,
        ''' only the first is mapped. Every error, including a blank table name, comes out as a new
        ''' Exception carrying only the original message, so the inner type and stack are lost.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_eLayoutConfig_Info
            Try
                Dim tableName As String
                Dim result As DataTable

                ' The table name is looked up again on each call rather than cached.
                tableName = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(BookName)
                If String.IsNullOrWhiteSpace(tableName) Then
                    Throw New Exception(String.Format("No se ha podido recuperar la información necesaria sobre la estructura del libro ({0})", BookName))
                End If
                ' Id is an Integer, so the clause is always numeric. For example, Id 7 on table T
                ' gives "SELECT * FROM T WHERE Id = 7".
                result = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE Id = {1}", tableName, Id), Me.ConnectionString)
                If result IsNot Nothing Then
                    If result.Rows.Count > 0 Then
                        Return FillWithDataRow(result.Rows(0))
                    End If
                End If
                Return Nothing
            Catch ex As Exception
                Throw New Exception(String.Format("Error al obtener entidad ({0})", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' DBNull columns are skipped, leaving that property at its default. A missing column
        ''' raises, and the error is wrapped here and again by GetEntityObject.
        ''' </summary>
        Private Function FillWithDataRow(ByVal aRow As DataRow) As CLS_eLayoutConfig_Info
            Try
                Dim result As CLS_eLayoutConfig_Info

                If aRow Is Nothing Then
                    Return Nothing
                End If
                result = New CLS_eLayoutConfig_Info
                With result
                    ' Each assignment relies on implicit conversion from the column value to the
                    ' property's type.
                    If Not IsDBNull(aRow("Id")) Then .Id = aRow("Id")
                    If Not IsDBNull(aRow("Nombre")) Then .Name = aRow("Nombre")
                    If Not IsDBNull(aRow("Descripcion")) Then .Description = aRow("Descripcion")
                    If Not IsDBNull(aRow("FileExt")) Then .FileExtention = aRow("FileExt")
                    If Not IsDBNull(aRow("TipoSeparacion")) Then .SeparationType = aRow("TipoSeparacion")
                    If Not IsDBNull(aRow("Separador")) Then .Separator = aRow("Separador")
                    If Not IsDBNull(aRow("FinLinea")) Then .EndLine = aRow("FinLinea")
                    If Not IsDBNull(aRow("SeparadorDecimal")) Then .DecimalSeparator = aRow("SeparadorDecimal")
                End With
                Return result
            Catch ex As Exception
                Throw New Exception(String.Format("Error al rellenar la entidad ({0})", ex.Message))
            End Try
        End Function


#End Region

#Region "Inserción"

        ''' <summary>
        ''' A null entity is rejected before any database call. Otherwise InsertinBook gets Nothing
        ''' as its third argument, and its Integer result is returned unchanged. Errors are written
        ''' to the console and then rethrown.
        ''' </summary>
        Public Function Insert(ByVal EntityObject As CLS_eLayoutConfig_Info) As Integer
            Try
                If EntityObject IsNot Nothing Then
                    Return Functions.InsertinBook(BookName, Format_SaveData(EntityObject), Nothing, Me.ConnectionString)
                Else
                    Throw New Exception("No se puede añadir una entidad con valor NULO")
                End If
            Catch ex As Exception
                Dim err As String = String.Format("Error al insertar la entidad ({0})", ex.Message)
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Function

#End Region

#Region "Actualización"

        ''' <summary>
        ''' Id is not among the saved fields. It is passed separately to UpdateinBook to select the
        ''' row, so the entity must carry the Id of an existing record.
        ''' </summary>
        Public Function Update(ByVal EntityObject As CLS_eLayoutConfig_Info) As Integer
            Try
                If EntityObject IsNot Nothing Then
                    Return Functions.UpdateinBook(BookName, Format_SaveData(EntityObject), Nothing, EntityObject.Id, Me.ConnectionString)
                Else
                    Throw New Exception("No se puede añadir una entidad con valor NULO")
                End If
            Catch ex As Exception
                Dim err As String = String.Format("Error al actualizar la entidad ({0})", ex.Message)
                Console.WriteLine(err)
                Throw New Exception(err)
            End Try
        End Function

#End Region

        ''' <summary>
        ''' Pairs each column with the entity value and a field type in a fixed order: Texto for the
        ''' string columns and Numero for TipoSeparacion. Id is left out because updates pass it on
        ''' its own.
        ''' </summary>
        Private Function Format_SaveData(ByVal aEntity As CLS_eLayoutConfig_Info) As List(Of CLS_FieldValues)
            Try
                Dim fields As New List(Of CLS_FieldValues)
                Dim _MinDate As New DateTime(1753, 1, 1)

                With aEntity
                    fields.Add(New CLS_FieldValues("Nombre", .Name, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("Descripcion", .Description, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("FileExt", .FileExtention, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("TipoSeparacion", .SeparationType, ModEnums.FieldType.Numero))
                    fields.Add(New CLS_FieldValues("Separador", .Separator, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("FinLinea", .EndLine, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("SeparadorDecimal", .DecimalSeparator, ModEnums.FieldType.Texto))
                End With
                Return fields
            Catch ex As Exception
                Throw New Exception(String.Format("Error al formatear la entidad ({0})", ex.Message))
            End Try
        End Function


    End Class
End Namespace
