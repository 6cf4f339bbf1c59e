' Reads and writes one company record (tax ID, legal name, fiscal address and phone) kept in a
' generic book table whose columns are named Textfield plus a number. Every method resolves its
' table through the constant prefix, and the query methods pass this object's ConnectionString to
' CLS_MAESTRA, so ConnectionString must be set before any call. GetCompaniaInfo gets its rows from
' GetCompaniaInfoAsTable and maps the first one to a CLS_CompaniaInfo. Insert and Update map the
' same properties back onto the same columns. The column mapping is written out three times and
' must stay identical in all three places.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.DefaultBooks
    Public Class CLS_CompaniaDAO
        Inherits CLS_BaseDataObject


#Region "Members"
        ''' <summary>
        ''' Book prefix passed to GetHeaderTableName, getTableSchema, InsertinBook and UpdateinBook;
        ''' changing it points every method in this class at a different book.
        ''' </summary>
        Public Const m_BookNamePrefix As String = "eFact_CompanyInfo"

#End Region
#Region "Methods..."
        ''' <summary>
        ''' Returns Nothing when no table comes back or when there are no non-archived rows. Any
        ''' failure, such as a missing column or a DBNull Id hitting CInt, is rethrown as a plain
        ''' Exception whose message is prefixed with the method name.
        ''' </summary>
        Public Function GetCompaniaInfo() As CLS_CompaniaInfo
            Try
                Dim DTcomp As DataTable = GetCompaniaInfoAsTable()
                Dim Compania As CLS_CompaniaInfo = Nothing
                Dim compRow As DataRow
                If Not DTcomp Is Nothing Then
                    If DTcomp.Rows.Count > 0 Then
                        ' The query has no ORDER BY, so with several non-archived rows, "first" is
                        ' whichever row the database returns first.
                        compRow = DTcomp.Rows(0)
                        Compania = New CLS_CompaniaInfo()
                        With Compania
                            .Id = CInt(compRow("Id"))
                            ' Calling ToString on a DBNull column yields an empty string, so null
                            ' text columns reach the entity as "" rather than Nothing.
                            .Rfc = compRow("Textfield3").ToString
                            .RazonSocial = compRow("Textfield2").ToString
                            .DomicilioFical.Calle = compRow("Textfield5").ToString
                            .DomicilioFical.noExterior = compRow("Textfield15").ToString
                            .DomicilioFical.noInterior = compRow("Textfield20").ToString
                            .DomicilioFical.Colonia = compRow("Textfield7").ToString
                            .DomicilioFical.Localidad = compRow("Textfield9").ToString
                            .DomicilioFical.Municipio = compRow("Textfield17").ToString
                            .DomicilioFical.Estado = compRow("Textfield18").ToString
                            .DomicilioFical.Pais = compRow("Textfield16").ToString
                            .DomicilioFical.CodigoPostal = compRow("Textfield19").ToString
                            .DomicilioFical.Referencia = compRow("Textfield24").ToString
                            .Telefono = compRow("Textfield31").ToString
                        End With
                    End If
                End If
                Return Compania
            Catch ex As Exception
                Throw New Exception(String.Format("GetCompaniaInfo Method -> {0}", ex.Message))
            End Try
        End Function

        Public Function GetCompaniaInfoAsTable() As DataTable
            Try

                Dim headerTN As String
                Dim HDAO As New CLS_MAESTRA
                HDAO.ConnectionString = Me.ConnectionString
                ' The physical table name is looked up on every call rather than cached, using the
                ' same connection as the query that follows.
                headerTN = HDAO.GetHeaderTableName(m_BookNamePrefix)

                ' The table name is concatenated into the SQL, so it must come only from
                ' GetHeaderTableName. Archivar = 0 excludes archived rows.
                Dim sSQL As String = String.Format("SELECT * FROM {0} WHERE Archivar = 0 ", headerTN)

                Dim DT As DataTable = SqlHelper.ExecuteDatatable(sSQL, ConnectionString)

                Return DT
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function GetCompaniaTableSchema() As DataTable

            ' Uses the same prefix, so the schema returned matches the table that the other
            ' methods read and write.
            Return getTableSchema(m_BookNamePrefix)
        End Function

        ''' <summary>
        ''' Returns the highest Id in the book, archived rows included. For example, Ids 3 and 7
        ''' give 7. An empty table gives Nothing or DBNull, which fail IsNumeric, so 0 is returned;
        ''' a non-positive value also leaves 0.
        ''' </summary>
        Public Function GetDocumentNumber() As Integer
            Dim headerTN As String
            Dim HDAO As New CLS_MAESTRA
            HDAO.ConnectionString = Me.ConnectionString
            headerTN = HDAO.GetHeaderTableName(m_BookNamePrefix)

            Dim sSQL As String = String.Format("SELECT Top 1 Id FROM {0} order by Id desc ", headerTN)
            Dim id As Integer
            Dim result As Object = SqlHelper.ExecuteScalar(sSQL, ConnectionString)
            If Not result Is Nothing Then
                If IsNumeric(result) AndAlso CInt(result) > 0 Then
                    id = CInt(result)
                End If
            End If
            Return id
        End Function
        ''' <summary>
        ''' Id is not among the sent fields. The returned integer is whatever InsertinBook reports
        ''' for the new record.
        ''' </summary>
        Public Function Insert(ByVal CompaniaInfo As CLS_CompaniaInfo) As Integer

            Try
                Dim values As New List(Of CLS_FieldValues)

                With CompaniaInfo

                    ' The column names and their order here mirror GetCompaniaInfo and Update; a
                    ' property mapped to a different Textfield in one place would be read back
                    ' into the wrong property.
                    values.Add(New CLS_FieldValues("Textfield3", .Rfc, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield2", .RazonSocial, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield5", .DomicilioFical.Calle, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield15", .DomicilioFical.noExterior, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield20", .DomicilioFical.noInterior, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield7", .DomicilioFical.Colonia, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield9", .DomicilioFical.Localidad, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield17", .DomicilioFical.Municipio, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield18", .DomicilioFical.Estado, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield16", .DomicilioFical.Pais, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield19", .DomicilioFical.CodigoPostal, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield24", .DomicilioFical.Referencia, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield31", .Telefono, FieldType.Texto))
                End With


                Dim id As Integer = InsertinBook(m_BookNamePrefix, values, Nothing)

                Return id
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function Update(ByVal CompaniaInfo As CLS_CompaniaInfo) As Integer

            Try
                Dim values As New List(Of CLS_FieldValues)

                With CompaniaInfo

                    values.Add(New CLS_FieldValues("Textfield3", .Rfc, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield2", .RazonSocial, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield5", .DomicilioFical.Calle, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield15", .DomicilioFical.noExterior, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield20", .DomicilioFical.noInterior, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield7", .DomicilioFical.Colonia, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield9", .DomicilioFical.Localidad, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield17", .DomicilioFical.Municipio, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield18", .DomicilioFical.Estado, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield16", .DomicilioFical.Pais, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield19", .DomicilioFical.CodigoPostal, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield24", .DomicilioFical.Referencia, FieldType.Texto))
                    values.Add(New CLS_FieldValues("Textfield31", .Telefono, FieldType.Texto))
                End With

                ' CompaniaInfo.Id selects the record to overwrite, so the entity must come from
                ' GetCompaniaInfo or carry the Id returned by Insert.
                Dim id As Integer = UpdateinBook(m_BookNamePrefix, values, Nothing, CompaniaInfo.Id)
                Return id
            Catch ex As Exception
                Throw ex
            End Try
        End Function
#End Region
    End Class
End Namespace
