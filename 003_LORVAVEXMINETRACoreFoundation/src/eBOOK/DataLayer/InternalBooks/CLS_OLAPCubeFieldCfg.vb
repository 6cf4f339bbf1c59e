' Maps rows of the book "eOLAPCubeField_Sist" to CLS_OLAPCubeFieldsCfgInfo entities and back.
' Reads by primary key or by a filter built from a sample entity, and each read first resolves the
' book's table through GetHeaderTableName and then turns every returned DataRow into an entity
' through the DataRow overload of GetEntityObject. Writes turn an entity into a list of
' CLS_FieldValues and hand it to InsertinBook or UpdateinBook. Column names come from the nested
' Fields class. Errors are written to the console and then thrown again or wrapped.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.[GLOBAL].CONFIG
Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_OLAPCubeFieldCfg
#Region "Atributos Constantes"
    ''' <summary>
    ''' Book key passed to GetHeaderTableName, InsertinBook and UpdateinBook, so changing it points
    ''' every method at a different book.
    ''' </summary>
    Public Const BookName As String = "eOLAPCubeField_Sist"

    ''' <summary>
    ''' The columns this class reads and writes: the entity's FieldNames, with the cube's id (idcubo here) under
    ''' the name the entity and the book's template give it, OLAPCubeId, and visiblePorDefecto the area column.
    ''' </summary>
    Private NotInheritable Class Fields
        Inherits CLS_OLAPCubeFieldsCfgInfo.FieldNames
        Public Const idcubo As String = CLS_OLAPCubeFieldsCfgInfo.FieldNames.OLAPCubeId
        Public Const visiblePorDefecto As String = CLS_OLAPCubeFieldsCfgInfo.FieldNames.area
    End Class

#End Region

#Region "Funciones Publicas"

    ''' <summary>
    ''' Obtiene un registro de configuración de campo del cubo a través de su Llave Primaria
    ''' </summary>
    ''' <param name="Id">Id (Llave Primaria) del registro de configuración de campo (Long).</param>
    ''' <returns>Entidad de configuración de campo del cubo (CLS_OLAPCubeFieldsCfgInfo).</returns>
    Public Shared Function GetEntityObject(Id As Long) As CLS_OLAPCubeFieldsCfgInfo
        Dim HeaderTableName As String
        Dim DT As DataTable
        Dim EntityObject As CLS_OLAPCubeFieldsCfgInfo = Nothing
        Try
            ' An empty or missing table name skips the query and returns Nothing without an error,
            ' unlike FindBy, which throws in that case.
            HeaderTableName = GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderTableName) Then
                ' The Long Id is formatted straight into the SQL text as a number, and all columns
                ' are selected so the row overload can read each field it maps.
                DT = ExecuteDatatable(String.Format("select * from {0} where {1}={2}", HeaderTableName, Fields.Id, Id), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                If DT IsNot Nothing Then

                    If DT.Rows.Count > 0 Then
                        ' A DataRow argument selects the row overload. If several rows share the
                        ' Id, only the first is mapped.
                        EntityObject = GetEntityObject(DT.Rows(0))
                    End If
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format("Error al obtener el Id del libro de registro de campos del cubo ({0})", ex.Message))
            ' The message is written to the console first, and then the same exception object
            ' propagates to the caller.
            Throw ex
        End Try

        Return EntityObject
    End Function

    ''' <summary>
    ''' Genera la entidad de configuración de campo del cubo a partir de un DataRow
    ''' </summary>
    ''' <param name="Row">DataRow del cual se extraerá la entidad</param>
    ''' <returns>Entidad de configuración de campo del cubo</returns>
    Public Shared Function GetEntityObject(Row As DataRow) As CLS_OLAPCubeFieldsCfgInfo
        ' The entity is built before the null check, and it is the object returned once its fields
        ' are filled in.
        Dim EntityObject As New CLS_OLAPCubeFieldsCfgInfo
        Dim EO As CLS_OLAPCubeFieldsCfgInfo
        Try
            If Row IsNot Nothing Then
                EO = EntityObject
                With EO
                    ' The numeric fields Id, Width, OLAPCubeId, formatType and area are set only
                    ' when the column is not DBNull, so a null keeps the entity's constructor
                    ' value. Text fields instead go through ToString and Trim, so DBNull becomes
                    ' an empty string and "  Ventas " becomes "Ventas".
                    If Not IsDBNull(Row(Fields.Id)) Then
                        ' Converts to Integer even though the lookup takes a Long, so a stored
                        ' value above Integer.MaxValue raises an OverflowException, which the
                        ' Catch logs and rethrows.
                        .Id = CType(Row(Fields.Id), Integer)
                    End If
                    .Caption = Row(Fields.Caption).ToString.Trim
                    .FieldName = Row(Fields.FieldName).ToString.Trim
                    If Not IsDBNull(Row(Fields.Width)) Then
                        .Width = CType(Row(Fields.Width), Integer)
                    End If
                    If Not IsDBNull(Row(Fields.idcubo)) Then

                        .OLAPCubeId = CType(Row(Fields.idcubo), Integer)
                    End If
                    .formatString = Row(Fields.formatString).ToString.Trim
                    If Not IsDBNull(Row(Fields.formatType)) Then
                        .formatType = CType(Row(Fields.formatType), Integer)
                    End If
                    ' visiblePorDefecto and area name the same column, so this fills area.
                    If Not IsDBNull(Row(Fields.visiblePorDefecto)) Then
                        .area = CType(Row(Fields.visiblePorDefecto), Integer)
                    End If
                End With
                ' Clears only the alias. EntityObject still holds the filled entity that is
                ' returned.
                EO = Nothing
            Else
                ' Thrown inside the Try, so it is logged by the Catch below before reaching the
                ' caller.
                Throw New Exception("Row no puede ser Nothing.")
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format("Error al obtener el Id del libro de registro de campos del cubo ({0})", ex.Message))
            Throw ex
        End Try

        Return EntityObject
    End Function


#End Region

#Region "Funciones para cambiar datos"

    ''' <summary>
    ''' Inserta un registro en el libro de campos del cubo
    ''' </summary>
    ''' <returns>Consecutivo del registro insertado.</returns>
    Public Shared Function Insert(FieldCfgInfo As CLS_OLAPCubeFieldsCfgInfo) As Integer
        Dim Result As Integer
        ' Insert sends seven columns and leaves out Id. Numbers are sent as strings through CStr,
        ' and the FieldType tag tells InsertinBook whether each value is text or a number.
        Dim fv As New List(Of CLS_FieldValues)
        Dim FC As CLS_OLAPCubeFieldsCfgInfo

        Try
            FC = FieldCfgInfo
            With FC
                fv.Add(New CLS_FieldValues(Fields.Caption, FC.Caption, ModEnums.FieldType.Texto))
                fv.Add(New CLS_FieldValues(Fields.FieldName, FC.FieldName, ModEnums.FieldType.Texto))
                fv.Add(New CLS_FieldValues(Fields.idcubo, CStr(FC.OLAPCubeId), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(Fields.Width, CStr(FC.Width), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(Fields.formatString, FC.formatString, ModEnums.FieldType.Texto))
                fv.Add(New CLS_FieldValues(Fields.formatType, CStr(FC.formatType), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(Fields.visiblePorDefecto, CStr(FC.area), ModEnums.FieldType.Numero))

                ' The value InsertinBook returns is passed back unchanged as Insert's result.
                Result = InsertinBook(BookName, fv, Nothing)
            End With
        Catch ex As Exception
            Dim errMessage As String = String.Format("Error al insertar un Filtro Sist ({0}).", ex.Message)
            Console.WriteLine(errMessage)

            ' The caller gets a plain Exception whose message embeds the original message, not the
            ' original exception's type.
            Throw New Exception(errMessage)
        End Try

        Return Result
    End Function


    ''' <summary>
    ''' Actualiza un registro en el libro de campos del cubo
    ''' </summary>
    ''' <returns>Resultado de la actualización.</returns>
    Public Shared Function Update(FieldCfgInfo As CLS_OLAPCubeFieldsCfgInfo) As Long
        Dim Result As Long
        Dim fv As List(Of CLS_FieldValues)
        Dim FC As CLS_OLAPCubeFieldsCfgInfo

        Try
            fv = New List(Of CLS_FieldValues)
            FC = FieldCfgInfo
            With FC
                ' Unlike Insert, Id is included in the field list and is also passed separately to
                ' UpdateinBook as the record key.
                fv.Add(New CLS_FieldValues(Fields.Id, CStr(.Id), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(Fields.Caption, .Caption, ModEnums.FieldType.Texto))
                fv.Add(New CLS_FieldValues(Fields.FieldName, .FieldName, ModEnums.FieldType.Texto))
                fv.Add(New CLS_FieldValues(Fields.idcubo, CStr(.OLAPCubeId), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(Fields.Width, CStr(.Width), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(Fields.formatString, .formatString, ModEnums.FieldType.Texto))
                fv.Add(New CLS_FieldValues(Fields.formatType, CStr(.formatType), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(Fields.visiblePorDefecto, CStr(.area), ModEnums.FieldType.Numero))


                ' Returns UpdateinBook's Long result unchanged.
                Result = UpdateinBook(BookName, fv, Nothing, .Id)
            End With
        Catch ex As Exception
            Dim errMessage As String = String.Format("Error al actualizar el Filtro Sist ({0}).", ex.Message)
            Console.WriteLine(errMessage)

            Throw New Exception(errMessage)
        End Try

        Return Result
    End Function
    ''' <summary>
    ''' Busca los registros de campos del cubo que coinciden con los valores del objeto.
    ''' </summary>
    ''' <param name="FieldCfgInfo">Objeto con los valores a buscar.</param>
    ''' <returns>Lista de entidades encontradas.</returns>
    Public Shared Function FindBy(FieldCfgInfo As CLS_OLAPCubeFieldsCfgInfo) As List(Of CLS_OLAPCubeFieldsCfgInfo)
        Dim SQL As StringBuilder
        Dim FC, DT_FilCfg As CLS_OLAPCubeFieldsCfgInfo
        Dim DT As DataTable
        Dim EntityObjects As List(Of CLS_OLAPCubeFieldsCfgInfo) = Nothing
        Dim HeaderTableName As String
        Try
            ' Parsed as (FieldCfgInfo Is Nothing) = False. A Nothing argument reaches the "Objeto
            ' no inicializado" exception, which the Catch wraps.
            If FieldCfgInfo Is Nothing = False Then
                HeaderTableName = GetHeaderTableName(BookName)
                If String.IsNullOrEmpty(HeaderTableName) Then
                    Throw New Exception(String.Format("No se encontró la definición del libro {0}.", BookName))
                End If

                ' A fresh entity serves as the baseline, and a property becomes a filter only when
                ' it differs from the baseline value. A property equal to its default therefore
                ' cannot be searched for. formatString, formatType and area are never filtered.
                ' For example, a sample with only OLAPCubeId = 7 changed yields "<cube column>=7
                ' and (<Id column> is not null)".
                DT_FilCfg = New CLS_OLAPCubeFieldsCfgInfo
                SQL = New StringBuilder
                FC = FieldCfgInfo
                ' The comparison is trimmed and case-insensitive, but the filter sends the
                ' untrimmed value through sqlEscape. A Nothing Caption makes Trim throw, and that
                ' error ends up wrapped by the Catch.
                If FC.Caption.Trim.ToUpper <> DT_FilCfg.Caption.Trim.ToUpper Then
                    ' " and " is added only once the builder already holds a condition, so no
                    ' condition ever starts with a connector.
                    If SQL.ToString.Trim <> String.Empty Then
                        SQL.Append(" and ")
                    End If
                    SQL.Append(String.Format("{0}='{1}'", Fields.Caption, sqlEscape(FC.Caption)))
                End If
                If FC.FieldName.Trim.ToUpper <> DT_FilCfg.FieldName.Trim.ToUpper Then
                    If SQL.ToString.Trim <> String.Empty Then
                        SQL.Append(" and ")
                    End If
                    SQL.Append(String.Format("{0}='{1}'", Fields.FieldName, sqlEscape(FC.FieldName)))
                End If

                ' Numeric filters are written without quotes, unlike the text filters above.
                If FC.Id <> DT_FilCfg.Id Then
                    If SQL.ToString.Trim <> String.Empty Then
                        SQL.Append(" and ")
                    End If
                    SQL.Append(String.Format("{0}={1}", Fields.Id, FC.Id))
                End If

                If FC.OLAPCubeId <> DT_FilCfg.OLAPCubeId Then
                    If SQL.ToString.Trim <> String.Empty Then
                        SQL.Append(" and ")
                    End If
                    SQL.Append(String.Format("{0}={1}", Fields.idcubo, FC.OLAPCubeId))
                End If

                If FC.Width <> DT_FilCfg.Width Then
                    If SQL.ToString.Trim <> String.Empty Then
                        SQL.Append(" and ")
                    End If
                    SQL.Append(String.Format("{0}={1}", Fields.Width, FC.Width))
                End If

                FC = Nothing
                If SQL.ToString.Trim <> String.Empty Then
                    SQL.Append(" and ")
                End If
                ' This clause is always appended, so the WHERE clause is never empty. A sample
                ' with no changed fields returns every row that has an Id.
                SQL.Append(String.Format("({0} is not null)", Fields.Id))

                DT = ExecuteDatatable(String.Format("select * from {0} where {1}", HeaderTableName, SQL.ToString), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                If DT IsNot Nothing Then

                    If DT.Rows.Count > 0 Then
                        ' The list is created only when rows come back, so a search with no
                        ' matches returns Nothing rather than an empty list.
                        EntityObjects = New List(Of CLS_OLAPCubeFieldsCfgInfo)
                        For Each row As DataRow In DT.Rows
                            ' Each row goes through the row overload, so DBNull handling matches
                            ' single-record reads.
                            EntityObjects.Add(GetEntityObject(row))
                        Next
                    End If
                End If
            Else
                Throw New Exception("Objeto no inicializado.")
            End If

        Catch ex As Exception
            Dim errMessage As String = String.Format("Error al buscar el libro de registro de matadata detallado de formularios ({0})", ex.Message)
            Console.WriteLine(errMessage)
            ' Every failure here, including a missing book definition or a null argument, reaches
            ' the caller as a new Exception with this prefix.
            Throw New Exception(errMessage)
        End Try

        Return EntityObjects
    End Function



#End Region

End Class
End Namespace
