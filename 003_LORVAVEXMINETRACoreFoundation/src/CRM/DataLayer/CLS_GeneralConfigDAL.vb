' Reads and writes the general configuration record kept in the CRM_GeneralConfig book. The
' parameterless GetEntityObject resolves the book's physical table, reads it and passes the first
' row to the DataRow overload, which maps the columns onto a CLS_GeneralConfigInfo. Insert and
' Update go the other way, packing the same two fields into CLS_FieldValues lists for the book
' helpers. Every method catches any exception, writes a message to the console and throws a new
' plain Exception whose text embeds the original message, without attaching it as the inner
' exception.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace CRM.DataLayer
Public Class CLS_GeneralConfigDAL

    ''' <summary>
    ''' Libro en el cual se registra la configuración general
    ''' </summary>
    ''' <remarks></remarks>
    Public Const BookName As String = "CRM_GeneralConfig"

    ''' <summary>
    ''' Obtiene la entidad de configuración general
    ''' </summary>
    ''' <returns>Entidad de configuración general</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEntityObject() As CLS_GeneralConfigInfo
        Dim dtData As DataTable
        Dim GeneralCfgInfo As CLS_GeneralConfigInfo = Nothing
        Try
            ' GetHeaderTableName maps the logical book name to the table to query; an empty result
            ' means the book has no table, and that case throws below.
            Dim tabcia_aux73 As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(tabcia_aux73) Then
                ' Every row is read but only the first is used; any further rows are ignored.
                dtData = SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM {0}", tabcia_aux73), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                ' When the query yields no rows, a new default object is returned without being
                ' saved, so callers get a usable object even before any configuration exists.
                If dtData IsNot Nothing AndAlso dtData.Rows.Count > 0 Then
                    GeneralCfgInfo = GetEntityObject(dtData.Rows(0))
                Else
                    'Se crea el objeto de configuración en default
                    GeneralCfgInfo = New CLS_GeneralConfigInfo
                End If
            Else
                Throw New Exception(String.Format("No se encontro el nombre de la tabla de relaciones: {0}, por lo cual no se pueden guardar el registro", BookName))
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener el objeto de configuración general: {0}", ex.Message)
            Console.WriteLine(msg)
            ' The new exception replaces the caught one, so the original type and stack trace are
            ' lost; only the original message survives inside msg.
            Throw New Exception(msg)
        End Try
        Return GeneralCfgInfo
    End Function

    ''' <summary>
    ''' Obtiene el objeto de configuración general a partir de un datarow
    ''' </summary>
    ''' <param name="Row">Datarow que contiene la información de la configuración general</param>
    ''' <returns>objeto de configuración general</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_GeneralConfigInfo
        Dim GeneralCfgInfo As CLS_GeneralConfigInfo = Nothing
        Try
            ' A null row is an error here, unlike the relation mapper in
            ' CLS_HotelCompanyRelationDAL, which returns Nothing instead.
            If Row IsNot Nothing Then
                Dim WGeneralCfg = New CLS_GeneralConfigInfo()
                With WGeneralCfg
                    ' Id is assigned only when the column is not DBNull; otherwise the object
                    ' keeps its default Id.
                    If Not IsDBNull(Row(C_RECORDS_ID)) Then .Id = Row(C_RECORDS_ID)
                    ' ClientNextCode has no DBNull check: DBNull.ToString gives an empty string,
                    ' so a null column becomes an empty trimmed string rather than an error.
                    .ClientNextCode = Row(CLS_GeneralConfigInfo.ClientNextCodeField).ToString.Trim
                    If Not IsDBNull(Row(CLS_GeneralConfigInfo.AllowFrontReplicationField)) Then
                        ' The flag is set only when the column equals 1; 0, 2 or any other value
                        ' leaves AllowFrontReplication as the new object holds it.
                        If Row(CLS_GeneralConfigInfo.AllowFrontReplicationField) = 1 Then
                            .AllowFrontReplication = True
                        End If
                    End If
                End With
                GeneralCfgInfo = WGeneralCfg
            Else
                Throw New Exception("Marco's dijeron que no hay entidad, y I see: NULL")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener la configuración general: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return GeneralCfgInfo
    End Function

    ''' <summary>
    ''' Inserta los datos de configuración general de los hoteleros
    ''' </summary>
    ''' <param name="GeneralCfg">Entidad de configuración general</param>
    ''' <returns>Integer </returns>
    ''' <remarks></remarks>
    Public Shared Function Insert(ByVal GeneralCfg As CLS_GeneralConfigInfo) As Integer
        Dim InsertId As Integer
        Try
            If GeneralCfg IsNot Nothing Then
                Dim lstFieldsValues As New List(Of CLS_FieldValues)
                With GeneralCfg
                    lstFieldsValues.Add(New CLS_FieldValues(CLS_GeneralConfigInfo.ClientNextCodeField, .ClientNextCode, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    ' The Boolean is stored as a number, True as 1 and False as 0, which matches
                    ' the equals-1 test used when reading it back.
                    lstFieldsValues.Add(New CLS_FieldValues(CLS_GeneralConfigInfo.AllowFrontReplicationField, IIf(.AllowFrontReplication, 1, 0), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    ' No Id is sent on insert; InsertinBook's return value becomes the method's
                    ' result.
                    InsertId = InsertinBook(BookName, lstFieldsValues, Nothing)
                End With
            Else
                Throw New Exception("No se pueden almacenar la configuración general porque está vacia")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al insertar la configuración general: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return InsertId
    End Function

    ''' <summary>
    ''' Realiza la actualización de la información de la configuración general
    ''' </summary>
    ''' <param name="GeneralCfg">Objeto con la información general a guardar</param>
    ''' <returns>Integer </returns>
    ''' <remarks></remarks>
    Public Shared Function Update(ByVal GeneralCfg As CLS_GeneralConfigInfo) As Integer
        Dim InsertId As Integer
        Try
            If GeneralCfg IsNot Nothing Then
                Dim lstFieldsValues As New List(Of CLS_FieldValues)
                With GeneralCfg
                    ' Update sends the record Id both as a field value and as the last argument to
                    ' UpdateinBook, which selects the record to change.
                    lstFieldsValues.Add(New CLS_FieldValues(C_RECORDS_ID, .Id, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    lstFieldsValues.Add(New CLS_FieldValues(CLS_GeneralConfigInfo.ClientNextCodeField, .ClientNextCode, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                    lstFieldsValues.Add(New CLS_FieldValues(CLS_GeneralConfigInfo.AllowFrontReplicationField, IIf(.AllowFrontReplication, 1, 0), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                    InsertId = UpdateinBook(BookName, lstFieldsValues, Nothing, .Id)
                End With
            Else
                Throw New Exception("No se pueden almacenar la configuración general porque está vacia")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al insertar la Lemar configuración general: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return InsertId
    End Function

End Class
End Namespace
