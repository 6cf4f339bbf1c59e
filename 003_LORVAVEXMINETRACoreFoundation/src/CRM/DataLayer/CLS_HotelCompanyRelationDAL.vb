' Maps, saves and searches the rows that link a hotel to a company in the CRM_RelHotel book. The
' constants name the table and its columns, and CLS_HotelCompanyDAL also uses them when it builds
' its join. GetEntityObject turns a DataRow into a CLS_HotelCompanyRelationInfo, and Insert and
' Update pack an object into CLS_FieldValues for the book helpers. FindBy builds a WHERE clause
' from the properties that differ from a fresh object, then maps each returned row through
' GetEntityObject. Errors are logged to the console and thrown again as new exceptions that carry
' the original message.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace CRM.DataLayer
Public Class CLS_HotelCompanyRelationDAL

    ''' <summary>
    ''' Nombre de la tabla de relaciones
    ''' </summary>
    ''' <remarks></remarks>
    Public Const BookName As String = "CRM_RelHotel"

    ''' <summary>
    ''' Nombre del campo que almacena el Id de la empresa en la tabla de relaciones
    ''' </summary>
    ''' <remarks></remarks>
    Public Const CompanyIdField As String = "IdEmpresa"

    ''' <summary>
    ''' Nombre del campo que almacena el Id del hotel en la tabla de relaciones
    ''' </summary>
    ''' <remarks></remarks>
    Public Const HotelIdField As String = "IdHotel"

    ''' <summary>
    ''' Nombre del campo que almacena la clave de la empresa en la tabla de relaciones
    ''' </summary>
    ''' <remarks></remarks>
    Public Const CompanyCodeField As String = "ClaveHotel"

    ''' <summary>
    ''' Crea un objeto de relación a partir de un datarow
    ''' </summary>
    ''' <param name="Row">Datarow con información del hotel</param>
    ''' <returns>Objeto de relación</returns>
    ''' <remarks></remarks>
    Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_HotelCompanyRelationInfo
        Dim Relation As CLS_HotelCompanyRelationInfo = Nothing
        Try
            ' A null row is not an error here; the method simply returns Nothing.
            If Row IsNot Nothing Then
                Dim WRelation = New CLS_HotelCompanyRelationInfo
                With WRelation
                    ' CompanyCode has no DBNull check, so a null column becomes an empty trimmed
                    ' string. The numeric columns below are set only when present and otherwise
                    ' keep the defaults of a new object.
                    .CompanyCode = Row(CompanyCodeField).ToString.Trim
                    If Not IsDBNull(Row(CompanyIdField)) Then .CompanyId = Row(CompanyIdField)
                    If Not IsDBNull(Row(HotelIdField)) Then .HotelId = Row(HotelIdField)
                    If Not IsDBNull(Row(C_RECORDS_ID)) Then .Id = Row(C_RECORDS_ID)
                End With
                Relation = WRelation
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener el Objeto de Relación Hotel Empresa: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Relation
    End Function

    ''' <summary>
    ''' Inserta una relación hotel empresa
    ''' </summary>
    ''' <param name="Relation">Objeto con la informacion de la relación a guardar</param>
    ''' <returns>Id del registro</returns>
    ''' <remarks></remarks>
    Public Shared Function Insert(ByVal Relation As CLS_HotelCompanyRelationInfo) As Integer
        Dim RelId As Integer
        Try
            If Relation IsNot Nothing Then
                Dim lstFieldsValues As New List(Of CLS_FieldValues)
                With Relation
                    ' The company code is sent with the Clave field type and the two ids as
                    ' Numero; the record Id is not sent.
                    lstFieldsValues.Add(New CLS_FieldValues(CompanyCodeField, .CompanyCode, ModEnums.FieldType.Clave))
                    lstFieldsValues.Add(New CLS_FieldValues(CompanyIdField, .CompanyId, ModEnums.FieldType.Numero))
                    lstFieldsValues.Add(New CLS_FieldValues(HotelIdField, .HotelId, ModEnums.FieldType.Numero))
                End With
                ' The method returns InsertinBook's result unchanged.
                RelId = InsertinBook(BookName, lstFieldsValues, Nothing)
            Else
                Throw New Exception("No se pueden almacenar la relación porque está vacia")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al insertar la nueva relación de hotel y empresa: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return RelId
    End Function

    ''' <summary>
    ''' Actualiza una relación hotel empresa
    ''' </summary>
    ''' <param name="Relation">Objeto con la informacion de la relación a actualizar</param>
    ''' <returns>Id del registro</returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal Relation As CLS_HotelCompanyRelationInfo) As Integer
        Dim RelId As Integer
        Try
            ' Relation.Id is tested as a Boolean, so a zero Id counts as False and the update is
            ' refused with the same message as a null object; any nonzero Id goes ahead.
            If Relation IsNot Nothing AndAlso Relation.Id Then
                Dim lstFieldsValues As New List(Of CLS_FieldValues)
                With Relation
                    lstFieldsValues.Add(New CLS_FieldValues(C_RECORDS_ID, .Id, ModEnums.FieldType.Numero))
                    lstFieldsValues.Add(New CLS_FieldValues(CompanyCodeField, .CompanyCode, ModEnums.FieldType.Clave))
                    lstFieldsValues.Add(New CLS_FieldValues(CompanyIdField, .CompanyId, ModEnums.FieldType.Numero))
                    lstFieldsValues.Add(New CLS_FieldValues(HotelIdField, .HotelId, ModEnums.FieldType.Numero))
                End With
                ' The Id is sent both in the field list and as the record selector, the same
                ' pattern as the general configuration Update.
                RelId = UpdateinBook(BookName, lstFieldsValues, Nothing, Relation.Id)
            Else
                Throw New Exception("No se pueden almacenar la relación porque está vacia")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al actualizar la relación de hotel y empresa: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return RelId
    End Function

    ''' <summary>
    ''' Obtiene una lista de relaciones 
    ''' </summary>
    ''' <param name="Relation">Objeto de relación Hotel Empresa</param>
    ''' <returns>Listado de objetos de tipo Hotel Empresa</returns>
    ''' <remarks></remarks>
    Shared Function FindBy(ByVal Relation As CLS_HotelCompanyRelationInfo) As List(Of CLS_HotelCompanyRelationInfo)
        Dim lstEntitys As List(Of CLS_HotelCompanyRelationInfo) = Nothing
        Try
            If Relation IsNot Nothing Then
                ' A freshly built object supplies the defaults. A property equal to its default
                ' adds no filter, so a search for a default value, such as a HotelId equal to the
                ' type's default, cannot be expressed.
                Dim Filters As New CLS_HotelCompanyRelationInfo
                Dim WFilters As New StringBuilder
                With Relation
                    If .CompanyCode <> Filters.CompanyCode Then
                        If Not String.IsNullOrEmpty(WFilters.ToString.Trim) Then WFilters.Append(" AND")
                        ' The code is passed through sqlEscape before it goes into the clause; the
                        ' numeric filters are formatted directly.
                        WFilters.Append(String.Format("{0} = {1}", CompanyCodeField, LORVAVEX.EVRERA.Funciones.sqlEscape(.CompanyCode)))
                    End If
                    If .CompanyId <> Filters.CompanyId Then
                        If Not String.IsNullOrEmpty(WFilters.ToString.Trim) Then WFilters.Append(" AND")
                        WFilters.Append(String.Format("{0} = {1}", CompanyIdField, .CompanyId))
                    End If
                    If .HotelId <> Filters.HotelId Then
                        If Not String.IsNullOrEmpty(WFilters.ToString.Trim) Then WFilters.Append(" AND")
                        WFilters.Append(String.Format("{0} = {1}", HotelIdField, .HotelId))
                    End If
                    If .Id <> Filters.Id Then
                        If Not String.IsNullOrEmpty(WFilters.ToString.Trim) Then WFilters.Append(" AND")
                        WFilters.Append(String.Format("{0} = {1}", C_RECORDS_ID, .Id))
                    End If
                End With
                ' The trailing 1 = 1 keeps the WHERE clause valid when no filter was added. With
                ' an empty filter object, the query is SELECT * FROM table WHERE 1 = 1 and returns
                ' every row; with only HotelId 7, the clause becomes IdHotel = 7 AND 1 = 1.
                If Not String.IsNullOrEmpty(WFilters.ToString) Then WFilters.Append(" AND")
                WFilters.Append(" 1 = 1")
                ' Here the table is resolved through GetHeaderTableName, unlike the join in
                ' CLS_HotelCompanyDAL.
                Dim dtData As DataTable = SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE {1}", GetHeaderTableName(BookName), WFilters.ToString), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                ' When no rows match, the result stays Nothing rather than an empty list, so
                ' callers must test for Nothing.
                If dtData IsNot Nothing AndAlso dtData.Rows.Count > 0 Then
                    Dim WLstEntitys As New List(Of CLS_HotelCompanyRelationInfo)
                    For Each Row As DataRow In dtData.Rows
                        ' Each row from the table is non-null, so GetEntityObject returns an
                        ' object for every row and the list has one entry per row.
                        WLstEntitys.Add(GetEntityObject(Row))
                    Next
                    lstEntitys = WLstEntitys
                End If
            Else
                Throw New Exception("No se puede obtener las relaciones porque el objeto filtro está vacio")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener las relaciones que coinciden con los parametros: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return lstEntitys
    End Function

End Class
End Namespace
