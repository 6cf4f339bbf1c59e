' Loads, inserts and updates the company information record kept in the "eFact_CompanyInfo" book,
' and computes the next company number for it. GetEntityObject resolves the book's header table
' through Functions.GetHeaderTableName, selects all its rows and maps only the first one through
' SetterCompanyInfoBook. Insert and Update turn a CLS_CompanyInfo into the same list of
' column/value pairs and pass it to Functions.InsertinBook or Functions.UpdateinBook; Update also
' passes the entity's Id. Every method writes the exception message to the console before
' rethrowing, so callers always see the failure.
Imports Microsoft.VisualBasic
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer.DefaultBooks

    Public Class CLS_CompanyDAO

        ''' <summary>
        ''' Book key shared by every method here; it is used both to look up the physical header
        ''' table and to address the book in the insert and update helpers.
        ''' </summary>
        Public Const BookName As String = "eFact_CompanyInfo"

        ''' <summary>
        ''' Asigna los valores de un data row ao objeto de negocios
        ''' </summary>
        ''' <param name="drItem"></param>
        ''' <returns></returns>
        Private Function SetterCompanyInfoBook(ByVal drItem As DataRow) As CLS_CompanyInfo

            Try
                ' When drItem is Nothing, no branch returns a value, so the function returns
                ' Nothing instead of an empty entity.
                If Not drItem Is Nothing Then
                    Dim Item As CLS_CompanyInfo = New CLS_CompanyInfo
                    With Item
                        ' Each text column goes through ToString.Trim, so a DBNull value becomes
                        ' an empty string rather than raising an error.
                        .Calle = drItem("Street1").ToString.Trim
                        .CodigoPostal = drItem("Zip").ToString.Trim
                        .Colonia = drItem("Street2").ToString.Trim
                        .Correo = drItem("EMailAddress").ToString.Trim
                        ' Estado is read from "CountrY" and Pais from "Country"; Insert and Update
                        ' write them back to the same two column names, so both sides must stay in
                        ' step.
                        .Estado = drItem("CountrY").ToString.Trim
                        .Fax = drItem("Fax").ToString.Trim
                        ' Id is the only non-text field, and it is converted only when ContactID
                        ' holds a value; a DBNull leaves the entity's Id untouched.
                        If Not IsDBNull(drItem("ContactID")) Then .Id = CInt(drItem("ContactID"))
                        .Localidad = drItem("Municipio").ToString.Trim
                        .Municipio = drItem("County").ToString.Trim
                        .NoExterior = drItem("NumeroExterior").ToString.Trim
                        .NoInterior = drItem("NumeroInterior").ToString.Trim
                        .NombreComercial = drItem("ContactName").ToString.Trim
                        .Pais = drItem("Country").ToString.Trim
                        .RazonSocial = drItem("CompanyName").ToString.Trim
                        .Referencia = drItem("Referencia").ToString.Trim
                        .RFC = drItem("Taxid").ToString.Trim
                        .Telefono1 = drItem("PhoneNumber").ToString.Trim
                        .Telefono2 = drItem("BusinessPhoneNumber").ToString.Trim
                        .Web = drItem("WebPage").ToString.Trim
                    End With
                    Return Item
                End If
            Catch ex As Exception
                ' The new exception carries only the message text, not the original exception
                ' object.
                Console.WriteLine(String.Format("Excepcion desconocida: {0}", ex.Message))
                Throw New Exception(String.Format("Excepcion desconocida: {0}", ex.Message))
            End Try

        End Function

        ''' <summary>
        ''' Este método se utiliza para obtener un objeto de negocios y su fuente de datos
        ''' </summary>
        ''' <returns></returns>
        Public Function GetEntityObject() As CLS_CompanyInfo

            Dim TableName As String
            Dim DataTable As DataTable

            Try
                ' An empty or missing table name skips the query, and the function then returns
                ' Nothing.
                TableName = Functions.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(TableName) Then
                    ' The query selects every column because SetterCompanyInfoBook reads them by
                    ' name; any column it reads must exist in the result, or the indexer throws.
                    DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0}", TableName), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                    If Not DataTable Is Nothing Then
                        ' Only the first row is mapped, so the book is treated as a single company
                        ' record; an empty table also leaves the result as Nothing.
                        If DataTable.Rows.Count > 0 Then GetEntityObject = SetterCompanyInfoBook(DataTable.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Excepcion desconocida: " & ex.Message)
                Throw New Exception("Excepcion desconocida: " & ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Este método se utiliza para insertar una entidad
        ''' </summary>
        ''' <param name="CompanyInfo"></param>
        Public Function Insert(ByVal CompanyInfo As CLS_CompanyInfo) As Integer

            Dim lstFieldsValues As List(Of CLS_FieldValues)

            Try
                ' A null entity is rejected inside the Try, so the caller gets the wrapped
                ' "Excepcion desconocida" message, not the raw one.
                If Not CompanyInfo Is Nothing Then

                    ' Column names and property pairings here must match both
                    ' SetterCompanyInfoBook and Update, or a value written to one column is read
                    ' back into a different property.
                    lstFieldsValues = New List(Of CLS_FieldValues)
                    With CompanyInfo
                        lstFieldsValues.Add(New CLS_FieldValues("Street1", .Calle, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Street2", .Colonia, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Fax", .Fax, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Municipio", .Localidad, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("County", .Municipio, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("NumeroExterior", .NoExterior, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("NumeroInterior", .NoInterior, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("ContactName", .NombreComercial, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("CompanyName", .RazonSocial, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Referencia", .Referencia, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Taxid", .RFC, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("PhoneNumber", .Telefono1, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("BusinessPhoneNumber", .Telefono2, FieldType.Texto))
                        ' Zip is the only value tagged FieldType.Numero; every other field is sent
                        ' as Texto.
                        lstFieldsValues.Add(New CLS_FieldValues("Zip", .CodigoPostal, FieldType.Numero))
                        lstFieldsValues.Add(New CLS_FieldValues("CountrY", .Estado, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("EMailAddress", .Correo, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Country", .Pais, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("WebPage", .Web, FieldType.Texto))
                    End With

                    ' The Id is not in the field list, so the row key is left to InsertinBook; its
                    ' Integer result is returned as is.
                    Insert = Functions.InsertinBook(BookName, lstFieldsValues, Nothing)
                Else
                    Throw New Exception("El parámetro 'CompanyInfo' no puede ser nulo")
                End If
            Catch ex As Exception
                Console.WriteLine("Excepcion desconocida: " & ex.Message)
                Throw New Exception("Excepcion desconocida: " & ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Este método se utiliza para actualizar una entidad
        ''' </summary>
        ''' <param name="CompanyInfo"></param>
        Public Function Update(ByVal CompanyInfo As CLS_CompanyInfo) As Integer

            Dim lstFieldsValues As List(Of CLS_FieldValues)

            Try
                If Not CompanyInfo Is Nothing Then

                    ' Same field list as Insert, built again here; a change to one list has to be
                    ' made in the other too.
                    lstFieldsValues = New List(Of CLS_FieldValues)
                    With CompanyInfo
                        lstFieldsValues.Add(New CLS_FieldValues("Street1", .Calle, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Street2", .Colonia, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Fax", .Fax, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Municipio", .Localidad, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("County", .Municipio, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("NumeroExterior", .NoExterior, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("NumeroInterior", .NoInterior, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("ContactName", .NombreComercial, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("CompanyName", .RazonSocial, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Referencia", .Referencia, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Taxid", .RFC, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("PhoneNumber", .Telefono1, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("BusinessPhoneNumber", .Telefono2, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Zip", .CodigoPostal, FieldType.Numero))
                        lstFieldsValues.Add(New CLS_FieldValues("CountrY", .Estado, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("EMailAddress", .Correo, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("Country", .Pais, FieldType.Texto))
                        lstFieldsValues.Add(New CLS_FieldValues("WebPage", .Web, FieldType.Texto))

                        ' The record is located by the entity's Id, which SetterCompanyInfoBook
                        ' fills from the ContactID column, so an entity that was never loaded is
                        ' updated with whatever Id it carries.
                        Update = Functions.UpdateinBook(BookName, lstFieldsValues, Nothing, .Id)
                    End With
                Else
                    Throw New Exception("El parámetro 'CompanyInfo' no puede ser nulo")
                End If
            Catch ex As Exception
                Console.WriteLine("Excepcion desconocida: " & ex.Message)
                Throw New Exception("Excepcion desconocida: " & ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Obtiene el siguiente número de documento para la entidad
        ''' </summary>
        ''' <returns></returns>
        Public Function GetDocumentNumber() As Integer

            Dim TableName As String

            Try
                ' Uses the same header table lookup as GetEntityObject, so both methods read the
                ' same physical table.
                TableName = Functions.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(TableName) Then
                    ' ISNULL turns the MAX of an empty table into 0, giving 1 as the first number;
                    ' with a highest Company_ID of 7, the result is 8. The scalar is then
                    ' converted with CInt.
                    GetDocumentNumber = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT ISNULL(MAX(Company_ID), 0) + 1 " + ControlChars.NewLine + _
                                                                                "FROM {0}", TableName), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
                Else
                    ' Unlike GetEntityObject, an unresolved table name is an error here, because
                    ' no number can be computed without it.
                    Throw New Exception(String.Format("No se puede obtener Id para {0}", BookName))
                End If

            Catch ex As Exception
                Console.WriteLine("Excepción no controlada: " & ex.Message)
                ' The caught exception is rethrown as is, not wrapped, so this method's callers
                ' see the original type and message.
                Throw ex
            End Try

        End Function

    End Class

End Namespace
