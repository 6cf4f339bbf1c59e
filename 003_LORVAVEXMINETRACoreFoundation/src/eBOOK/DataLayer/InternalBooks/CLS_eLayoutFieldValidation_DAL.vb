' Reads, inserts and updates records of the "eLayoutFieldValidation" book. A read resolves the
' book's header table through CLS_MAESTRA, queries it by id and turns the first row into an entity
' with CreateEntityObject. A write flattens the entity into name/value/type triples with
' MapEntityObject and passes them, with the book name, to InsertinBook or UpdateinBook. Every call
' uses the ConnectionString property, and any failure is rethrown as a new exception carrying the
' inner message behind a method prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.DataLayer.InternalBooks
Public Class CLS_eLayoutFieldValidation_DAL
    Public Const BookName As String = "eLayoutFieldValidation"
    Property ConnectionString As String
    Public Sub New()
        ' When the configuration is absent or its connection string is empty, ConnectionString
        ' stays Nothing until a caller assigns it.
        If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub

#Region "Get Methods"

    ''' <summary>
    ''' Get an eLayoutFieldValidation object by id
    ''' </summary>
    ''' <param name="Id">Id for the search</param>
    ''' <returns>an eLayoutFieldValidation object</returns>
    Public Function GetEntityObject(Id As Integer) As CLS_eLayoutFieldValidation_Info
        Try
            ' The header table name is looked up again on every call, so each read makes two
            ' database round trips.
            Dim headerTableName As String = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
            If String.IsNullOrWhiteSpace(headerTableName) Then Throw New Exception(String.Format("No se encontr el libro {0} en la base de datos", BookName))
            ' Id is an Integer and is formatted straight into the SQL text, so Id 42 yields
            ' "select * from <table> where id=42".
            Dim Dt As DataTable = ExecuteDatatable(String.Format("select * from {0} where id={1}", headerTableName, Id), ConnectionString)
            ' A Nothing table falls through to the final Return Nothing, and an empty table
            ' returns Nothing here, so both cases look the same to callers.
            If Dt IsNot Nothing Then
                If Dt.Rows.Count > 0 Then
                    ' Only the first row is used, even if several rows match.
                    Dim EntityObject As CLS_eLayoutFieldValidation_Info = CreateEntityObject(Dt.Rows(0))
                    Return EntityObject
                Else
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            ' The book-not-found error from above also lands here, so callers see
            ' "GetEntityObject: " followed by that message.
            Throw New Exception(String.Format("GetEntityObject: {0}", ex.Message))
        End Try
        Return Nothing
    End Function

    Private Function CreateEntityObject(ByVal dr As DataRow) As CLS_eLayoutFieldValidation_Info
        Try
            'Verifica que el datarow exista
            If dr Is Nothing Then Return Nothing

            Dim EntityObject As New CLS_eLayoutFieldValidation_Info
            With EntityObject
                ' Each property is set only when its column is not NULL, so a NULL leaves the Info
                ' object's default value; a missing column throws and is rewrapped below.
                If Not IsDBNull(dr("Id")) Then .Id = CInt(dr("Id"))
                If Not IsDBNull(dr("eLayoutFieldConfigId")) Then .eLayoutFieldConfigId = CInt(dr("eLayoutFieldConfigId"))
                If Not IsDBNull(dr("LevelRisk")) Then .LevelRisk = CDbl(dr("LevelRisk"))
                If Not IsDBNull(dr("MessageAlert")) Then .MessageAlert = CStr(dr("MessageAlert"))
                If Not IsDBNull(dr("ComparatorType")) Then .ComparatorType = CInt(dr("ComparatorType"))
                If Not IsDBNull(dr("ComparatorValue")) Then .ComparatorValue = CStr(dr("ComparatorValue"))
                If Not IsDBNull(dr("Regex")) Then .Regex = CStr(dr("Regex"))
            End With
            Return EntityObject
        Catch ex As Exception
            Throw New Exception(String.Format("CreateEntityObject eLayoutFieldValidation: {0}", ex.Message))
        End Try
    End Function
#End Region

#Region "Insert"

    ''' <summary>
    ''' Insert an eLayoutFieldValidation Object
    ''' </summary>
    ''' <param name="EntityObject">eLayoutFieldValidation object</param>
    Public Function Insert(ByVal EntityObject As CLS_eLayoutFieldValidation_Info) As Integer
        Try
            If EntityObject IsNot Nothing Then
                ' The result of InsertinBook is returned unchanged, and a Nothing entity is
                ' reported through the same wrapped exception path.
                Return InsertinBook(BookName, MapEntityObject(EntityObject), Nothing, ConnectionString)
            Else
                Throw New Exception("No hay objeto por insertar")
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Save  eLayoutFieldValidation: {0}", ex.Message))
            Throw New Exception(String.Format("Save  eLayoutFieldValidation: {0}", ex.Message))
        End Try
    End Function
#End Region

#Region "Update"

    ''' <summary>
    ''' Update an eLayoutFieldValidation Object
    ''' </summary>
    ''' <param name="EntityObject">eLayoutFieldValidation object</param>
    Public Function Update(ByVal EntityObject As CLS_eLayoutFieldValidation_Info) As Integer
        Try
            If EntityObject IsNot Nothing Then
                ' EntityObject.Id selects the row to change; Id is not among the mapped fields, so
                ' it is never written itself.
                Return UpdateinBook(BookName, MapEntityObject(EntityObject), Nothing, EntityObject.Id, ConnectionString)
            Else
                Throw New Exception("No hay objeto por insertar")
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Update eLayoutFieldValidation: {0}", ex.Message))
            Throw New Exception(String.Format("Update eLayoutFieldValidation: {0}", ex.Message))
        End Try
    End Function
#End Region

#Region "Map Fields"

    Private Function MapEntityObject(ByVal EntityObject As CLS_eLayoutFieldValidation_Info) As List(Of CLS_FieldValues)
        Try
            Dim ValueObject As New List(Of CLS_FieldValues)
            Dim EmptyDate As Date = New Date(1753, 1, 1)
            With EntityObject
                ' CStr formats numbers with the current culture, so a LevelRisk of 0.5 becomes
                ' "0,5" under a comma-decimal culture.
                ValueObject.Add(New CLS_FieldValues("eLayoutFieldConfigId", CStr(.eLayoutFieldConfigId), ModEnums.FieldType.Numero))
                ValueObject.Add(New CLS_FieldValues("LevelRisk", CStr(.LevelRisk), ModEnums.FieldType.Numero))
                ' Text properties are passed as they are, so a Nothing MessageAlert,
                ' ComparatorValue or Regex reaches the book helper as Nothing.
                ValueObject.Add(New CLS_FieldValues("MessageAlert", .MessageAlert, ModEnums.FieldType.Texto))
                ValueObject.Add(New CLS_FieldValues("ComparatorType", CStr(.ComparatorType), ModEnums.FieldType.Numero))
                ValueObject.Add(New CLS_FieldValues("ComparatorValue", .ComparatorValue, ModEnums.FieldType.Texto))
                ValueObject.Add(New CLS_FieldValues("Regex", .Regex, ModEnums.FieldType.Texto))
            End With
            ' The list order follows the Add calls above, and the field names must match the
            ' column names read in CreateEntityObject.
            Return ValueObject
        Catch ex As Exception
            Throw New Exception(String.Format("MapEntityObject eLayoutFieldValidation: {0}", ex.Message))
        End Try
    End Function


#End Region

End Class
End Namespace
