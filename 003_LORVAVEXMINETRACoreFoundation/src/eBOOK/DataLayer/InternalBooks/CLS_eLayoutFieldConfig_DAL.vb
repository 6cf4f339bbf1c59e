' Reads and writes records of the "eLayoutFieldConfig" book, whose rows hold a field name, a value
' index and length, a mandatory flag, and an eLayoutBookConfigId column. GetEntityObject resolves
' the table name from BookName through CLS_MAESTRA, queries by Id and maps the first row through
' FillWithDataRow. Insert and Update build their field list in Format_SaveData and pass it, with
' BookName, to the shared Functions helpers. All calls share the ConnectionString property set at
' construction from global config when present. Failures are rethrown as new Exceptions that keep
' only the inner message.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_eLayoutFieldConfig_DAL
        ''' <summary>
        ''' Must match the book name known to CLS_MAESTRA and the Functions helpers, or table lookup
        ''' and writes fail.
        ''' </summary>
        Public Const BookName As String = "eLayoutFieldConfig"

        Public Sub New()
            ' Without a configured system connection string, the property stays Nothing until the
            ' caller sets it.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        Public Property ConnectionString As String

#Region "Lectura"

        ''' <summary>
        ''' Returns Nothing when no row matches. Only the first row is used when several share the
        ''' Id. Errors lose their original type because they are rewrapped.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_eLayoutFieldConfig_Info
            Try
                Dim tableName As String
                Dim result As DataTable

                tableName = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(BookName)
                If String.IsNullOrWhiteSpace(tableName) Then
                    Throw New Exception(String.Format("No se ha podido recuperar la información necesaria sobre la estructura del libro ({0})", BookName))
                End If
                ' Because Id is an Integer, the filter is numeric. Id 12 on table T yields "SELECT
                ' * FROM T WHERE Id = 12".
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
        ''' A DBNull column leaves the matching property at its default. For example, a null
        ''' IsMandatory keeps the property's default value.
        ''' </summary>
        Private Function FillWithDataRow(ByVal aRow As DataRow) As CLS_eLayoutFieldConfig_Info
            Try
                Dim result As CLS_eLayoutFieldConfig_Info

                If aRow Is Nothing Then
                    Return Nothing
                End If
                result = New CLS_eLayoutFieldConfig_Info
                With result
                    If Not IsDBNull(aRow("Id")) Then .Id = aRow("Id")
                    If Not IsDBNull(aRow("eLayoutBookConfigId")) Then .eLayoutBookConfigId = aRow("eLayoutBookConfigId")
                    If Not IsDBNull(aRow("FieldName")) Then .FieldName = aRow("FieldName")
                    If Not IsDBNull(aRow("ValueIndex")) Then .ValueIndex = aRow("ValueIndex")
                    ' The column is spelled "ValueLenght" both here and in Format_SaveData, so
                    ' both must change together if it is renamed.
                    If Not IsDBNull(aRow("ValueLenght")) Then .ValueLenght = aRow("ValueLenght")
                    If Not IsDBNull(aRow("IsMandatory")) Then .IsMandatory = aRow("IsMandatory")
                End With
                Return result
            Catch ex As Exception
                Throw New Exception(String.Format("Error al rellenar la entidad ({0})", ex.Message))
            End Try
        End Function


#End Region

#Region "Inserción"

        ''' <summary>
        ''' Nothing is passed as the third InsertinBook argument, and its Integer result is returned
        ''' as is. Null entities are refused before any database work.
        ''' </summary>
        Public Function Insert(ByVal EntityObject As CLS_eLayoutFieldConfig_Info) As Integer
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
        ''' The row is chosen by EntityObject.Id, which is passed apart from the field list. An
        ''' entity without a valid Id cannot target a record.
        ''' </summary>
        Public Function Update(ByVal EntityObject As CLS_eLayoutFieldConfig_Info) As Integer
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
        ''' Fixes the saved columns and their types: Numero for eLayoutBookConfigId, ValueIndex and
        ''' ValueLenght, Texto for FieldName, and SiNo for IsMandatory. Id is excluded because
        ''' updates supply it separately.
        ''' </summary>
        Private Function Format_SaveData(ByVal aEntity As CLS_eLayoutFieldConfig_Info) As List(Of CLS_FieldValues)
            Try
                Dim fields As New List(Of CLS_FieldValues)
                Dim _MinDate As New DateTime(1753, 1, 1)

                With aEntity
                    fields.Add(New CLS_FieldValues("eLayoutBookConfigId", .eLayoutBookConfigId, ModEnums.FieldType.Numero))
                    fields.Add(New CLS_FieldValues("FieldName", .FieldName, ModEnums.FieldType.Texto))
                    fields.Add(New CLS_FieldValues("ValueIndex", .ValueIndex, ModEnums.FieldType.Numero))
                    fields.Add(New CLS_FieldValues("ValueLenght", .ValueLenght, ModEnums.FieldType.Numero))
                    fields.Add(New CLS_FieldValues("IsMandatory", .IsMandatory, ModEnums.FieldType.SiNo))
                End With
                Return fields
            Catch ex As Exception
                Throw New Exception(String.Format("Error al formatear la entidad ({0})", ex.Message))
            End Try
        End Function

    End Class
End Namespace
