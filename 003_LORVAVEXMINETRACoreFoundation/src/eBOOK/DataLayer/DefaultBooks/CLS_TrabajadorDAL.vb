Imports System.Text
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Front.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.DefaultBooks

Namespace eBOOK.DataLayer.DefaultBooks
''' <summary>
''' Maps rows of the book's header table to CLS_ClientInfo objects and back, and builds the search,
''' tree and statistics queries that read that table together with the catalog books it refers to.
''' Every public method follows one error pattern: it logs a message made of a Spanish prefix and
''' the caught message to the console, then throws a new Exception carrying only that text, with no
''' inner exception attached.
''' </summary>
Public Class CLS_TrabajadorDAL
    ''' <summary>
    ''' ConnectionString is filled only when the global CONFIG object exists and its
    ''' SystemConnectionString is not empty; otherwise it stays Nothing until the caller assigns it.
    ''' Every method below passes this value through unchanged to CLS_MAESTRA, Functions or the
    ''' data-access helpers.
    ''' </summary>
    Public Sub New()
        If Not (LORVAVEX.EVRERA.[GLOBAL].CONFIG Is Nothing OrElse String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)) Then
            ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub


#Region "Properties"
    ''' <summary>
    ''' Book key resolved to a physical table name through CLS_MAESTRA.GetHeaderTableName or
    ''' Functions.GetHeaderTableName; GetClientsByClave instead writes the same text straight into
    ''' its SQL as a table name.
    ''' </summary>
    Public Const BookName As String = "eTrabajador"
    Public Property ConnectionString As String
#End Region

    ''' <summary>
    ''' Loads one record by primary key: it resolves the header table for BookName, selects the row
    ''' with that Id and converts the first returned row through GetClient.
    ''' </summary>
    Public Function GetTrabajador(Id As Long) As CLS_ClientInfo
        Dim HeaderName As String
        Dim Table As DataTable
        Dim Client As CLS_ClientInfo = Nothing
        Try
            Dim SQLMaestra As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            ' A new CLS_MAESTRA is built for each call with this instance's connection string, so
            ' the table name is looked up again every time the method runs.
            HeaderName = SQLMaestra.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderName) Then
                ' The table name is bracketed and Id is formatted straight into the WHERE clause,
                ' so Id=42 produces "SELECT * FROM [table]  WHERE Id=42".
                Table = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM [{0}]  WHERE Id={1}", HeaderName, Id), ConnectionString)
                If Not Table Is Nothing AndAlso Table.Rows.Count > 0 Then
                    ' Only Rows(0) is read; any further rows returned for the same Id are ignored.
                    Client = Me.GetClient(Table.Rows(0))
                Else
                    ' This exception is raised inside the Try, so the Catch below rewraps it and
                    ' the caller sees "Error al recuperar el cliente. No se ha recuperado ningún
                    ' cliente.".
                    Throw New Exception("No se ha recuperado ningún cliente.")
                End If
            Else
                ' When the book has no header table, the user gets a modal message box that blocks
                ' until it is dismissed, nothing is thrown, and the method returns Nothing.
                ' Callers must therefore check for Nothing as well as catch exceptions.
                MessageBox.Show(String.Format("No se ha definido una instancia de tipo [{0}]", BookName))
            End If
        Catch ex As Exception
            ' Every failure inside the Try, including the table lookup and the query, ends here
            ' and leaves the method as a new Exception whose message starts with this prefix.
            Dim msg As String = String.Format("Error al recuperar el cliente. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Client
    End Function

    ''' <summary>
    ''' Copies the columns of one header-table row into a new CLS_ClientInfo. The row must contain
    ''' every column named below; a missing column raises an exception that is rewrapped by the
    ''' Catch.
    ''' </summary>
    Public Function GetClient(Row As DataRow) As CLS_ClientInfo
        Dim Client As CLS_ClientInfo = Nothing
        Try
            If Not Row Is Nothing Then
                Client = New CLS_ClientInfo
                With Client
                    ' Text columns use ToString.Trim. DBNull.Value.ToString returns an empty
                    ' string, so a NULL column becomes "" here and is never Nothing.
                    .Calle = Row("Calle").ToString.Trim
                    .Clave = Row("Clave").ToString.Trim
                    ' CodigoPostal is copied untrimmed through CStr, and only when it is not NULL;
                    ' otherwise the property keeps whatever value a new CLS_ClientInfo holds.
                    If Not IsDBNull(Row("CodigoPostal")) Then
                        .CodigoPostal = CStr(Row("CodigoPostal"))
                    End If
                    .Colonia = Row("Colonia").ToString.Trim
                    ' Numeric columns follow the same rule: a NULL leaves the property at its
                    ' constructor value, and any other value is converted with CType to Integer.
                    If Not IsDBNull(Row("CoreBusinessId")) Then .CoreBusinessId = CType(Row("CoreBusinessId"), Integer)
                    .Email = Row("Email").ToString.Trim
                    .Estado = Row("Estado").ToString.Trim
                    If Not IsDBNull(Row("ExecutiveId")) Then
                        .ExecutiveId = CType(Row("ExecutiveId"), Integer)
                    End If
                    If Not IsDBNull(Row("EmpresaPadre")) Then
                        .EmpresaPadre = CType(Row("EmpresaPadre"), Integer)
                    End If
                    If Not IsDBNull(Row("Id")) Then
                        .Id = CType(Row("Id"), Integer)
                    End If
                    If Not IsDBNull(Row("IdEstado")) Then
                        .IdEstado = CType(Row("IdEstado"), Integer)
                    End If
                    ' IsActive is set to True only when the column is non-NULL and equal to 1. Any
                    ' other value, or NULL, leaves the property at its default. Insert and Update
                    ' write this flag back as 1 or 0.
                    If Not IsDBNull(Row("IsActive")) AndAlso Row("IsActive") = 1 Then
                        .IsActive = True
                    End If
                    .Localidad = Row("Localidad").ToString.Trim
                    If Not IsDBNull(Row("MarketSegmentId")) Then
                        .MarketSegmentId = CType(Row("MarketSegmentId"), Integer)
                    End If
                    .Municipio = Row("Municipio").ToString.Trim
                    .NoExterior = Row("NoExterior").ToString.Trim
                    .NoInterior = Row("NoInterior").ToString.Trim
                    .NombreComercial = Row("NombreComercial").ToString.Trim
                    .Pais = Row("Pais").ToString.Trim
                    .RazonSocial = Row("RazonSocial").ToString.Trim
                    .Referencia = Row("Referencia").ToString.Trim
                    .RFC = Row("RFC").ToString.Trim
                    If Not IsDBNull(Row("RFCType")) Then
                        ' CType to the enum does not check that the stored number is one of
                        ' eRFCType's defined members, so any integer in the column is accepted as
                        ' it is.
                        .RFCType = CType(Row("RFCType"), CLS_ClientInfo.eRFCType)
                    End If
                    If Not IsDBNull(Row("StatusId")) Then
                        .StatusId = CType(Row("StatusId"), Integer)
                    End If
                    .Web = Row("Web").ToString.Trim
                    .Observaciones = Row("Observaciones").ToString.Trim
                    ' DiasCredito is read here, but neither Insert nor Update includes it in the
                    ' fields they send.
                    If Not IsDBNull(Row("DiasCredito")) Then .DiasCredito = CType(Row("DiasCredito"), Integer)
                End With
            Else
                ' A Nothing row is rejected by an exception raised inside the Try, so it reaches
                ' the caller with the "Error al recuperar cliente." prefix added.
                Throw New Exception("No se proporciono un objeto de tipo [{0}] Valido.")
            End If
        Catch ex As Exception
            Dim msgtxt As String = String.Format("Error al recuperar cliente. {0}", ex.Message)
            Console.WriteLine(msgtxt)
            Throw New Exception(msgtxt)
        End Try
        Return Client
    End Function

    ''' <summary>
    ''' Builds a column-name/value/type list from the client's properties and hands it to
    ''' Functions.InsertinBook for BookName. Whatever integer that call returns is passed back to
    ''' the caller unchanged.
    ''' </summary>
    Public Function Insert(Client As CLS_ClientInfo) As Integer
        Dim retVal As Integer
        Dim FieldsValues As List(Of CLS_FieldValues)
        Try
            If Not Client Is Nothing Then
                ' The list holds 25 entries. Id is not among them, so the new row's key is left to
                ' the insert routine rather than taken from Client.Id.
                FieldsValues = New List(Of CLS_FieldValues)
                With Client
                    FieldsValues.Add(New CLS_FieldValues("Calle", .Calle, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("Clave", .Clave, FieldType.Texto))
                    ' CodigoPostal is a string property but is tagged FieldType.Numero, the same
                    ' tag used for the integer columns.
                    FieldsValues.Add(New CLS_FieldValues("CodigoPostal", .CodigoPostal, FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("Colonia", .Colonia, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("CoreBusinessId", .CoreBusinessId, FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("Email", .Email, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("Estado", .Estado, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("ExecutiveId", .ExecutiveId, FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("EmpresaPadre", .EmpresaPadre, FieldType.Numero))
                    ' The Boolean flag is stored as 1 or 0, the same encoding GetClient tests with
                    ' "= 1"; for example, IsActive = True is written as 1.
                    FieldsValues.Add(New CLS_FieldValues("IsActive", IIf(.IsActive, 1, 0), FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("Localidad", .Localidad, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("MarketSegmentId", .MarketSegmentId, FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("Municipio", .Municipio, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("NoExterior", .NoExterior, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("NoInterior", .NoInterior, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("NombreComercial", .NombreComercial, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("Pais", .Pais, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("RazonSocial", .RazonSocial, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("Referencia", .Referencia, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("RFC", .RFC, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("RFCType", .RFCType, FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("StatusId", .StatusId, FieldType.Numero))
                    FieldsValues.Add(New CLS_FieldValues("Web", .Web, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("Observaciones", .Observaciones, FieldType.Texto))
                    FieldsValues.Add(New CLS_FieldValues("IdEstado", .IdEstado, FieldType.Numero))
                End With
                ' The third argument is passed as Nothing, and the connection string is this
                ' instance's.
                retVal = Functions.InsertinBook(BookName, FieldsValues, Nothing, ConnectionString)
            Else
                Throw New Exception("No se proporciono un objeto de tipo [{0}] Valido.")
            End If
        Catch ex As Exception
            ' A Nothing client or any failure in InsertinBook is reported as "Error al insetar
            ' cliente <message>." and rethrown.
            Dim msgtxt As String = String.Format("Error al insetar cliente {0}.", ex.Message)
            Console.WriteLine(msgtxt)
            Throw New Exception(msgtxt)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Sends the same 25 fields as Insert, with Id added as the first entry, to
    ''' Functions.UpdateinBook, and passes .Id separately as the record to change. The method
    ''' returns whatever integer that call returns.
    ''' </summary>
    Public Function Update(Client As CLS_ClientInfo) As Integer
        Dim retVal As Integer
        Dim FieldsValues As List(Of CLS_FieldValues)
        Try
            If Not Client Is Nothing Then
                With Client
                    FieldsValues = New List(Of CLS_FieldValues)
                    With Client
                        ' Id is both a field in the list and the separate record argument, so both
                        ' carry the same value.
                        FieldsValues.Add(New CLS_FieldValues("Id", .Id, FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("Calle", .Calle, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("Clave", .Clave, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("CodigoPostal", .CodigoPostal, FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("Colonia", .Colonia, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("CoreBusinessId", .CoreBusinessId, FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("Email", .Email, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("Estado", .Estado, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("ExecutiveId", .ExecutiveId, FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("EmpresaPadre", .EmpresaPadre, FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("IsActive", IIf(.IsActive, 1, 0), FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("Localidad", .Localidad, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("MarketSegmentId", .MarketSegmentId, FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("Municipio", .Municipio, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("NoExterior", .NoExterior, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("NoInterior", .NoInterior, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("NombreComercial", .NombreComercial, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("Pais", .Pais, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("RazonSocial", .RazonSocial, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("Referencia", .Referencia, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("RFC", .RFC, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("RFCType", .RFCType, FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("StatusId", .StatusId, FieldType.Numero))
                        FieldsValues.Add(New CLS_FieldValues("Web", .Web, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("Observaciones", .Observaciones, FieldType.Texto))
                        FieldsValues.Add(New CLS_FieldValues("IdEstado", .IdEstado, FieldType.Numero))
                    End With
                    ' This call sits inside the outer With Client, so .Id here is still the
                    ' client's Id.
                    retVal = Functions.UpdateinBook(BookName, FieldsValues, Nothing, .Id, ConnectionString)
                End With
            Else
                Throw New Exception("No se proporciono un objeto de tipo [{0}] Valido.")
            End If
        Catch ex As Exception
            Dim msgtxt As String = String.Format("Error al actualizar cliente {0}.", ex.Message)
            Console.WriteLine(msgtxt)
            Throw New Exception(msgtxt)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Query by example: each property of Client that differs from a freshly constructed
    ''' CLS_ClientInfo adds an equality condition, the conditions are joined with AND, and only
    ''' active rows are returned, ordered by NombreComercial.
    ''' </summary>
    Public Function FindBy(Client As CLS_ClientInfo) As List(Of CLS_ClientInfo)
        Dim retVal As List(Of CLS_ClientInfo) = Nothing
        Dim Table As DataTable
        Dim HeaderName As String
        Dim Command As StringBuilder
        Dim EmptyClient As CLS_ClientInfo
        Try
            If Not Client Is Nothing Then
                ' The header table is resolved before any condition is built; an empty name throws
                ' the exception raised in the Else branch below.
                HeaderName = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(HeaderName) Then
                    Command = New StringBuilder
                    ' EmptyClient is the baseline: a field is filtered only when its value differs
                    ' from what the CLS_ClientInfo constructor sets. A property left at that value
                    ' is therefore never searched on.
                    EmptyClient = New CLS_ClientInfo
                    With Client
                        ' Text fields are compared after Trim and ToUpper, so " abc" and "ABC"
                        ' count as equal to each other. A value that differs from the default only
                        ' in case or spacing adds no filter. Because Trim is called on both
                        ' objects, a Nothing string property on either object raises an exception.
                        If Not .Calle.Trim.ToUpper = EmptyClient.Calle.Trim.ToUpper Then
                            ' The separator rule is applied before every condition: " AND " is
                            ' added only when the builder already holds text, so the first
                            ' condition never starts with AND.
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            ' The condition uses the untrimmed property value passed through
                            ' sqlEscape, even though the test above compared trimmed, upper-cased
                            ' copies.
                            Command.AppendFormat("{0}='{1}'", "Calle", sqlEscape(.Calle))
                        End If
                        If Not .Clave.Trim.ToUpper = EmptyClient.Clave.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Clave", sqlEscape(.Clave))
                        End If
                        ' CodigoPostal is compared as it stands, without Trim or ToUpper, unlike
                        ' the other text fields.
                        If Not .CodigoPostal = EmptyClient.CodigoPostal Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "CodigoPostal", sqlEscape(.CodigoPostal))
                        End If
                        If Not .Colonia.Trim.ToUpper = EmptyClient.Colonia.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Colonia", sqlEscape(.Colonia))
                        End If
                        ' EmpresaPadre, Id, RFCType and StatusId are written without quotes, while
                        ' IdEstado, CodigoPostal, CoreBusinessId, ExecutiveId and MarketSegmentId
                        ' are wrapped in single quotes.
                        If Not .EmpresaPadre = EmptyClient.EmpresaPadre Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}={1}", "EmpresaPadre", .EmpresaPadre)
                        End If
                        If Not .Estado.Trim.ToUpper = EmptyClient.Estado.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Estado", sqlEscape(.Estado))
                        End If
                        ' When Id differs from the default, it is combined with any other
                        ' conditions rather than replacing them, so every other differing field
                        ' must also match.
                        If Not .Id = EmptyClient.Id Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("Id={0}", .Id)
                        End If
                        If Not .IdEstado = EmptyClient.IdEstado Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            ' IdEstado is wrapped in quotes, giving, for example, IdEstado='5'.
                            Command.AppendFormat("{0}='{1}'", "IdEstado", .IdEstado)
                        End If
                        If Not .Localidad.Trim.ToUpper = EmptyClient.Localidad.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Localidad", sqlEscape(.Localidad))
                        End If
                        If Not .Municipio.Trim.ToUpper = EmptyClient.Municipio.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Municipio", sqlEscape(.Municipio))
                        End If
                        If Not .NoExterior.Trim.ToUpper = EmptyClient.NoExterior.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "NoExterior", sqlEscape(.NoExterior))
                        End If
                        If Not .NoInterior.Trim.ToUpper = EmptyClient.NoInterior.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "NoInterior", sqlEscape(.NoInterior))
                        End If
                        If Not .NombreComercial.Trim.ToUpper = EmptyClient.NombreComercial.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "NombreComercial", sqlEscape(.NombreComercial))
                        End If
                        If Not .Pais.Trim.ToUpper = EmptyClient.Pais.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Pais", sqlEscape(.Pais))
                        End If
                        If Not .RazonSocial.Trim.ToUpper = EmptyClient.RazonSocial.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "RazonSocial", sqlEscape(.RazonSocial))
                        End If
                        If Not .Referencia.Trim.ToUpper = EmptyClient.Referencia.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Referencia", sqlEscape(.Referencia))
                        End If
                        If Not .RFC.Trim.ToUpper = EmptyClient.RFC.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "RFC", sqlEscape(.RFC))
                        End If
                        If Not .RFCType = EmptyClient.RFCType Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}={1}", "RFCType", .RFCType)
                        End If
                        If Not .StatusId = EmptyClient.StatusId Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}={1}", "StatusId", .StatusId)
                        End If
                        If Not .Web.Trim.ToUpper = EmptyClient.Web.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Web", sqlEscape(.Web))
                        End If

                        If Not .CoreBusinessId = EmptyClient.CoreBusinessId Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            ' CoreBusinessId, ExecutiveId and MarketSegmentId are appended only
                            ' after Web, so they come late in the WHERE text. The order changes
                            ' the text only; the AND result is the same.
                            Command.AppendFormat("{0}='{1}'", "CoreBusinessId", .CoreBusinessId)
                        End If
                        If Not .ExecutiveId = EmptyClient.ExecutiveId Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "ExecutiveId", .ExecutiveId)
                        End If
                        If Not .MarketSegmentId = EmptyClient.MarketSegmentId Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "MarketSegmentId", .MarketSegmentId)
                        End If
                        If Not .Email.Trim.ToUpper = EmptyClient.Email.Trim.ToUpper Then
                            If Not Command.ToString.Trim = String.Empty Then
                                Command.Append(" AND ")
                            End If
                            Command.AppendFormat("{0}='{1}'", "Email", sqlEscape(.Email))
                        End If
                    End With
                    ' "IsActive=1" is always added last, so the WHERE clause is never empty. A
                    ' client that differs from the default only by RFC produces "RFC='<escaped
                    ' value>' AND IsActive=1".
                    If Not Command.ToString.Trim = String.Empty Then
                        Command.Append(" AND ")
                    End If
                    Command.Append("IsActive=1")
                    ' This query goes through DataAccess.SQL.SQLDisconectedSchema, whereas
                    ' GetTrabajador uses LORVAVEX.EVRERA.DataAccess.SqlHelper.
                    Table = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM [{0}] WHERE {1} ORDER BY {2}", HeaderName, Command.ToString, "NombreComercial"), ConnectionString)
                    ' When no row matches, retVal stays Nothing rather than becoming an empty
                    ' list, so callers must test for Nothing.
                    If Not Table Is Nothing AndAlso Table.Rows.Count > 0 Then
                        Dim Rows As DataRowCollection = Table.Rows
                        retVal = New List(Of CLS_ClientInfo)
                        For Each row As DataRow In Rows
                            ' Rows whose Id is NULL are skipped, so the list can be shorter than
                            ' the number of rows the query returned.
                            If Not IsDBNull(row("Id")) Then
                                retVal.Add(Me.GetClient(row))
                            End If
                        Next
                    End If
                Else
                    Throw New Exception(String.Format("No se ha definido una instancia de tipo [{0}]", BookName))
                End If
            Else
                ' A Nothing client is rejected by an exception raised inside the Try, so it is
                ' rewrapped with the search prefix.
                Throw New Exception("No se porporciono un objeto de tipo Banco")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al hacer la busqueda por cliente. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Returns a three-column lookup table of active records with a positive Id: ID, RFC, and
    ''' NombreComercial renamed RAZON_SOCIAL.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Dim retVal As DataTable = Nothing
        Dim HeaderName As String
        Try
            HeaderName = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderName) Then
                Dim Command As New StringBuilder
                ' The three appends join into one statement: "SELECT [Id] AS ID,[RFC] AS
                ' RFC,[NombreComercial] AS RAZON_SOCIAL FROM [table] WHERE [Id]>0 AND
                ' [IsActive]=1". The RAZON_SOCIAL column carries NombreComercial, not the
                ' RazonSocial column.
                Command.Append(String.Format("SELECT [{0}] AS ID,[{1}] AS RFC", "Id", "RFC"))
                Command.Append(String.Format(",[{0}] AS RAZON_SOCIAL FROM [{1}]", "NombreComercial", HeaderName))
                Command.Append(String.Format(" WHERE [{0}]>0 AND [{1}]=1", "Id", "IsActive"))
                ' No ORDER BY is added, so the row order is whatever the server returns.
                Dim Table As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Command.ToString, ConnectionString)
                retVal = Table
            Else
                Throw New Exception(String.Format("No se ha definido una instancia de tipo [{0}]", BookName))
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al recuperar los datos del cliente. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Returns every column of the rows whose Clave equals the argument. The table name is the
    ''' literal text eTrabajador rather than a header name looked up for BookName.
    ''' </summary>
    Public Function GetClientsByClave(clave As String) As DataTable
        Dim retVal As DataTable = Nothing
        Try
            ' Replace doubles each single quote before the value is placed inside the quoted
            ' literal, so O'Neil becomes Clave='O''Neil'. An empty result is returned as a table
            ' with no rows.
            Dim Table As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable("SELECT * FROM " & "eTrabajador WHERE Clave='" & Replace(clave, "'", "''") & "'", ConnectionString)
            retVal = Table
        Catch ex As Exception
            Dim msg As String = String.Format("Error al recuperar los datos de trabajadores. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Writes the EmpresaPadre value of each given row back to its record. All the UPDATE
    ''' statements are concatenated into one batch and sent in a single ExecuteNonQuery call.
    ''' </summary>
    Public Function UpdateTrabajadorTree(Rows As DataRow()) As Boolean
        Dim retV As Boolean
        Try
            If Not Rows Is Nothing Then
                ' An empty array skips the database entirely but still returns True.
                If Rows.Length > 0 Then
                    Dim Command As New StringBuilder
                    Dim EmpresaPadreField As String = "EmpresaPadre"
                    Dim Row As DataRow
                    ' Each row must have EmpresaPadre and Id columns. The header table name is
                    ' looked up again through Functions for every row, not through CLS_MAESTRA
                    ' with this instance's connection string.
                    For f As Integer = 0 To Rows.Length - 1 Step 1
                        Row = Rows(f)
                        ' With two rows this builds "UPDATE [t] SET [EmpresaPadre]=5 WHERE
                        ' Id=7;UPDATE [t] SET [EmpresaPadre]=0 WHERE Id=9;"; the values are
                        ' formatted from the row objects as they are.
                        Command.Append(String.Format("UPDATE [{0}] SET [{1}]={2}", _
                                                     Functions.GetHeaderTableName(BookName), EmpresaPadreField, _
                                                     Row("EmpresaPadre")))
                        Command.Append(String.Format(" WHERE Id={0};", Row("Id")))
                    Next

                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(Command.ToString, ConnectionString)
                End If
                ' True is returned once the batch call returns; a failure inside it takes the
                ' Catch path instead.
                retV = True
            Else
                ' A Nothing array is rejected by an exception raised inside the Try, so the caller
                ' sees it with the "Error al insertar los datos de los trabajadores." prefix.
                Throw New Exception("No se proporciono null")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al insertar los datos de los trabajadores. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return retV
    End Function


    ''' <summary>
    ''' Builds a filtered client search. Each non-empty text argument or positive numeric argument
    ''' adds one condition on the client table (alias CLNT). The result is joined to the catalog
    ''' tables to return code, name, RFC, phone, state, country, business line and executive.
    ''' </summary>
    Public Function GetSimpleSearchTable(ComercialName As String, RFC As String, Code As String, CoreBusinessId As Integer,
                                         ExecutiveId As Integer, MarketSegmentId As Integer,
                                         StatusId As Integer, ContactName As String, CountryId As Integer,
                                         StateId As Integer, Phone As String, CampainId As Integer) As DataTable

        Dim retVal As DataTable
        Dim Command As StringBuilder
        Dim ClientTableName As String
        Dim ContactTableName As String
        Dim CoreBusinessTableName As String
        Dim ExecutiveTableName As String
        Dim MarketSegmentTableName As String
        Dim StatusTableName As String
        Dim CountryTableName As String
        Dim StateTableName As String
        Dim CampainTableName As String
        Try
            Dim SQLMaestra As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            ' Nine table names are resolved, but only the client, contact, business-line,
            ' executive and state names are checked before the query is built. The other four are
            ' used as they come back.
            ClientTableName = SQLMaestra.GetHeaderTableName(CampainTools.eBooks.eCliente)
            ContactTableName = SQLMaestra.GetHeaderTableName(MarketingTools.eBooks.eContacto)
            CoreBusinessTableName = SQLMaestra.GetHeaderTableName(MarketingTools.eBooks.eLineaNegocio)
            ExecutiveTableName = SQLMaestra.GetHeaderTableName(CampainTools.eBooks.eEjecutivoCuentas)
            MarketSegmentTableName = SQLMaestra.GetHeaderTableName(CampainTools.eBooks.eSegmentoMercado)
            StatusTableName = SQLMaestra.GetHeaderTableName(CampainTools.eBooks.eStatus)
            CountryTableName = SQLMaestra.GetHeaderTableName(CampainTools.eBooks.ePais)
            StateTableName = SQLMaestra.GetHeaderTableName(CampainTools.eBooks.eEstado)
            CampainTableName = SQLMaestra.GetHeaderTableName(MarketingTools.eBooks.eCampana)
            If Not String.IsNullOrEmpty(ClientTableName) Then
                If Not String.IsNullOrEmpty(ContactTableName) AndAlso Not String.IsNullOrEmpty(CoreBusinessTableName) AndAlso Not String.IsNullOrEmpty(ExecutiveTableName) AndAlso Not String.IsNullOrEmpty(StateTableName) Then

                    'Planeacion del Command
                    Command = New StringBuilder
                    'Nombre Comercial
                    If Not String.IsNullOrEmpty(ComercialName) Then
                        ' The same separator rule as FindBy applies: " AND " is written only once
                        ' the builder already holds a condition.
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        ' The pattern has a wildcard only at the front, so it matches values that
                        ' end with the argument. "SA" matches "Hotel SA" but not "SA Hotel".
                        Command.AppendFormat("CLNT.[{0}] LIKE ('%{1}')", "NombreComercial", _
                                             sqlEscape(ComercialName))
                    End If
                    'RFC
                    If Not String.IsNullOrEmpty(RFC) Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        Command.AppendFormat("CLNT.[{0}] LIKE ('%{1}')", "RFC", _
                                             sqlEscape(RFC))
                    End If
                    'Code
                    If Not String.IsNullOrEmpty(Code) Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        ' Code must match Clave exactly; unlike the name and RFC filters, no
                        ' wildcard is added.
                        Command.AppendFormat("CLNT.[{0}] = ('{1}')", "Clave", _
                                             sqlEscape(Code))
                    End If
                    'CoreBusinessId
                    If CoreBusinessId > 0 Then
                        ' Numeric filters apply only to values above zero; 0 or a negative number
                        ' means "do not filter". The number is quoted, giving for example
                        ' CLNT.[CoreBusinessId] = ('3').
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        Command.AppendFormat("CLNT.[{0}] = ('{1}')", "CoreBusinessId", _
                                             CoreBusinessId)
                    End If
                    'ExecutiveId
                    If ExecutiveId > 0 Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        Command.AppendFormat("CLNT.[{0}] = ('{1}')", "ExecutiveId", _
                                             ExecutiveId)
                    End If
                    'MarketSegmentId
                    If MarketSegmentId > 0 Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        Command.AppendFormat("CLNT.[{0}] = ('{1}')", "MarketSegmentId", _
                                             MarketSegmentId)
                    End If
                    'StatusId
                    If StatusId > 0 Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        Command.AppendFormat("CLNT.[{0}] = ('{1}')", "StatusId", _
                                             StatusId)
                    End If
                    'ContactName
                    If Not String.IsNullOrEmpty(ContactName) Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        ' The contact filter keeps clients whose Id appears as LeadId on a contact
                        ' row with a positive Id and a Nombre ending in ContactName. The
                        ' parenthesis opened here is closed at the end of the WHERE line below.
                        Command.Append(String.Format("CLNT.[{0}] IN (", "Id"))
                        Command.Append(String.Format("SELECT CNT.[{0}] FROM [{1}] CNT ", _
                                                     "LeadId", _
                                                     ContactTableName))
                        Command.Append(String.Format("WHERE CNT.[{0}] LIKE ('%{1}') AND CNT.[{2}] > 0)", _
                                                     "Nombre", _
                                                     sqlEscape(ContactName), _
                                                     "Id"))
                    End If
                    'CountryId
                    If CountryId > 0 Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        Command.AppendFormat("CLNT.[{0}] = ('{1}')", "CountryId", _
                                             CountryId)
                    End If
                    'StateId
                    If StateId > 0 Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        Command.AppendFormat("CLNT.[{0}] = ('{1}')", "IdEstado", _
                                             StateId)
                    End If
                    'Phone
                    If Not String.IsNullOrEmpty(Phone) Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        ' Phone is escaped through the fully qualified
                        ' LORVAVEX.EVRERA.Funciones.sqlEscape; the other filters call the
                        ' unqualified sqlEscape.
                        Command.AppendFormat("CLNT.[{0}] LIKE ('%{1}')", "Telefono", _
                                             LORVAVEX.EVRERA.Funciones.sqlEscape(Phone))
                    End If
                    'CampainId
                    If CampainId > 0 Then
                        If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                            Command.Append(" AND ")
                        End If
                        ' With CampainId = 4 the whole filter reads "CLNT.[Id] IN (SELECT
                        ' CMP.[ClienteId] FROM [campaign table] CMP WHERE CMP.[Id]=4 AND
                        ' CMP.[Activo]=1)". The format indexes are out of order: {2} is Id and {0}
                        ' is Activo.
                        Command.Append(String.Format("CLNT.[{0}] IN (SELECT CMP.[{1}] FROM [{2}] CMP ", _
                                                     "Id", "ClienteId", _
                                                     CampainTableName))
                        Command.Append(String.Format("WHERE CMP.[{2}]={1} AND CMP.[{0}]=1)", _
                                                     "Activo", _
                                                     CampainId, "Id"))
                    End If


                    If Not String.IsNullOrEmpty(Command.ToString.Trim) Then
                        Command.Append(" AND ")
                    End If
                    ' This tail is always appended, so the WHERE clause is never empty. It also
                    ' carries the ORDER BY, which is why it must stay the last thing added to
                    ' Command.
                    Command.Append(String.Format("CLNT.[{0}] IS NOT NULL ORDER BY CLNT.[{1}]", _
                                                 "Id", "NombreComercial"))
                    Dim Comm As New StringBuilder
                    ' Comm holds the SELECT and FROM parts, and Command is appended after them as
                    ' the WHERE clause. The output columns are ID, CODIGO, RAZON_SOCIAL (from
                    ' NombreComercial), RFC, TELEFONO, ESTADO, PAIS, LINEA_NEGOCIO and EJECUTIVO.
                    Comm.Append(String.Format("SELECT CLNT.[{0}] AS ID,CLNT.[{1}] AS CODIGO", _
                                              "Id", "Clave"))
                    Comm.Append(String.Format(",CLNT.[{0}] AS RAZON_SOCIAL", _
                                              "NombreComercial"))
                    Comm.Append(String.Format(",CLNT.[{0}] AS RFC,CLNT.[{1}] AS TELEFONO", _
                                              "RFC", "Telefono"))
                    ' The state and country display columns are named by State.NameField and
                    ' Country.NameField, while the business line and executive both use their
                    ' Nombre column.
                    Comm.Append(String.Format(",STDOS.[{0}] AS ESTADO", _
                                              State.NameField))
                    Comm.Append(String.Format(",RGC.[{0}] AS PAIS", _
                                              Country.NameField))
                    Comm.Append(String.Format(",LN.[{0}] AS LINEA_NEGOCIO", _
                                              "Nombre"))
                    Comm.Append(String.Format(",EXC.[{0}] AS EJECUTIVO", _
                                              "Nombre"))
                    Comm.Append(String.Format(" FROM [{0}] CLNT ", _
                                              ClientTableName))
                    ' Every join is a LEFT JOIN, so a client with no matching catalog row is still
                    ' returned, with NULL in that display column.
                    Comm.Append(String.Format("LEFT JOIN [{0}] LN ON LN.[Id]=CLNT.[{1}] ", _
                                              CoreBusinessTableName, "CoreBusinessId"))
                    Comm.Append(String.Format("LEFT JOIN [{0}] EXC ON EXC.[Id]=CLNT.[{1}] ", _
                                              ExecutiveTableName, "ExecutiveId"))
                    ' The market-segment (SM) and status (STT) tables are joined but none of their
                    ' columns are selected.
                    Comm.Append(String.Format("LEFT JOIN [{0}] SM ON SM.[{2}]=CLNT.[{1}] ", _
                                              MarketSegmentTableName, "MarketSegmentId", "Id"))
                    Comm.Append(String.Format("LEFT JOIN [{0}] STT ON STT.[{2}]=CLNT.[{1}] ", _
                                              StatusTableName, "StatusId", "Id"))
                    Comm.Append(String.Format("LEFT JOIN [{0}] RGC ON RGC.[Id]=CLNT.[{1}] ", _
                                              CountryTableName, "CountryId"))
                    Comm.Append(String.Format("LEFT JOIN [{0}] STDOS ON STDOS.[Id]=CLNT.[{1}]", _
                                              StateTableName, "IdEstado"))
                    Comm.Append(String.Format(" WHERE {0}", Command.ToString))
                    ' retVal is only assigned on this path; both Else branches throw, so the
                    ' method never returns an unassigned value.
                    retVal = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Comm.ToString, ConnectionString)
                Else
                    Throw New Exception("No se han definido las instancias requeridas para la busqueda de clientes.")
                End If
            Else
                Throw New Exception("No se han definido las instancias requeridas para la busqueda de clientes.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al recuperar la informacion de Clientes Generales. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return retVal
    End Function


    ''' <summary>
    ''' Lists client records that have at least one row in the configured FR240010 book whose
    ''' FechaSalida lies in the date range, optionally limited to one hotel. Each client appears
    ''' once, ordered by NombreComercial.
    ''' </summary>
    Public Function GetTrabajadorTreeProduction(HotelId As Integer, InitialDate As Date, FinalDate As Date) As DataTable
        Dim CMD As StringBuilder
        Dim ePVBookName As String
        Dim ePVBookName2 As String
        Dim HeaderName As String
        Dim Config As CLS_GeneralConfigInfo
        Try
            CMD = New StringBuilder
            ' The general configuration supplies the book id whose header table holds the stay
            ' rows (FR240010BookId).
            Config = CLS_GeneralConfigDAL.GetEntityObject
            Dim HotelCMD As New StringBuilder
            ' HotelId of 0 or less drops the hotel filter. With HotelId = 3, the clause reads
            ' "WHERE IdHotel=3 AND FechaSalida>='<start>' AND FechaSalida<='<end>'".
            If HotelId > 0 Then
                HotelCMD.Append(String.Format("WHERE IdHotel={0} AND", HotelId))
            Else
                HotelCMD.Append("WHERE")
            End If
            ' Both dates are formatted as yyyy-MM-dd with no time part, and both bounds are
            ' inclusive.
            HotelCMD.Append(String.Format(" FechaSalida>='{0}' AND FechaSalida<='{1}'", _
                                          Format(InitialDate, "yyyy-MM-dd"), _
                                          Format(FinalDate, "yyyy-MM-dd")))
            ' All three table names are resolved inside this With block. The client table comes
            ' from the eCliente book, not from BookName.
            With New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                HeaderName = .GetHeaderTableName(CampainTools.eBooks.eCliente)
                ePVBookName = .GetHeaderTableName(Config.FR240010BookId)
                ePVBookName2 = .GetHeaderTableName(CampainTools.eBooks.eEjecutivoCuentas)
                ' The EMPRESA_TRABAJADOR CTE inner-joins client rows to the date- and
                ' hotel-filtered stay rows on Clave, so only clients with a matching stay survive.
                CMD.AppendLine("WITH EMPRESA_TRABAJADOR AS (")
                CMD.AppendLine("SELECT Base.*")
                CMD.AppendLine("FROM (")
                CMD.AppendLine(String.Format("SELECT dpn.[{0}] AS Id,dpn.[{1}] AS EmpresaPadre,dpn.[{2}] AS Clave", _
                                             "Id", "EmpresaPadre", "Clave"))
                CMD.AppendLine(String.Format(",dpn.[{0}] AS NombreComercial", "NombreComercial"))
                CMD.AppendLine(String.Format("FROM [{0}] dpn", HeaderName))
                ' HotelCMD begins with WHERE, so it is placed directly after the table name inside
                ' the derived table: SELECT * FROM [book] WHERE ....
                CMD.AppendLine(String.Format("INNER JOIN (SELECT * FROM [{0}] {2}) trbj ON trbj.[{1}]=dpn.[{1}]", _
                                             ePVBookName, "Clave", HotelCMD.ToString))
                ' The executive join is a LEFT JOIN and none of its columns are selected, so it
                ' neither filters nor adds output.
                CMD.AppendLine(String.Format("LEFT JOIN [{0}] ejc ON ejc.[Id]=dpn.[{1}]", _
                                             ePVBookName2, "EjecutivoId"))
                CMD.AppendLine(") Base")
                ' The inner join yields one row per matching stay; grouping on all four selected
                ' columns collapses them so that each client appears once.
                CMD.AppendLine(String.Format("GROUP BY Base.[Id],Base.[{0}],Base.[{1}],Base.[{2}]", _
                                             "EmpresaPadre", "Clave", "NombreComercial"))
                ' The TRABAJADOR_HOTEL CTE applies the same HotelCMD filter to the stay rows
                ' joined to clients on Clave. Its column names are unqualified in this position.
                CMD.AppendLine("),TRABAJADOR_HOTEL AS (SELECT Base.*")
                CMD.AppendLine("FROM (")
                CMD.AppendLine("SELECT trbj.*")
                CMD.AppendLine(String.Format("FROM [{0}] trbj", ePVBookName))
                CMD.AppendLine(String.Format("INNER JOIN [{0}] dpn ON dpn.[{1}]=trbj.[{1}]", HeaderName, "Clave"))
                CMD.AppendLine(String.Format("{0}", HotelCMD.ToString))
                CMD.AppendLine(") Base)")
                ' The final SELECT keeps only the EMPRESA_TRABAJADOR rows whose Clave also appears
                ' in TRABAJADOR_HOTEL.
                CMD.AppendLine("SELECT EMP.* FROM EMPRESA_TRABAJADOR EMP WHERE EMP.Clave IN (SELECT Clave FROM TRABAJADOR_HOTEL) ORDER BY EMP.NombreComercial")
            End With
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(CMD.ToString, ConnectionString)
        Catch ex As Exception
            Dim msg As String = String.Format("Error al obtener Datos de Historial de Estancias. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Returns active records with a positive Id from the BookName table, with their state name.
    ''' The executive and business-line tables are joined but no columns from them are selected.
    ''' </summary>
    Public Function GetSimpleTreeReport() As DataTable
        Dim retVal As DataTable = Nothing
        Dim HeaderName As String
        Try
            HeaderName = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName(CampainTools.eBooks.eEjecutivoCuentas)
            ' Only the executive table name is checked. When it is empty, the method returns
            ' Nothing without throwing, unlike the other lookups in this class.
            If Not String.IsNullOrEmpty(HeaderName) Then
                Dim Command As New StringBuilder
                Command.AppendLine(String.Format("SELECT CLNT.[{0}] AS ID", _
                                                 "Id"))
                Command.AppendLine(String.Format(",CLNT.[{0}] AS EMPRESA_PADRE", _
                                                 "EmpresaPadre"))
                Command.AppendLine(String.Format(",CLNT.[{0}] AS CLAVE", _
                                                 "Clave"))
                Command.AppendLine(String.Format(",CLNT.[{0}] AS COMERCIAL", _
                                                 "NombreComercial"))
                Command.AppendLine(String.Format(",CLNT.[{0}] AS NOMBRE", _
                                                 "NombreCompleto"))
                Command.AppendLine(String.Format(",CLNT.[{0}] AS RFC", _
                                                 "RFC"))
                Command.AppendLine(String.Format(",CLNT.[{0}] AS TELEFONO", _
                                                 "Telefono"))
                Command.AppendLine(String.Format(",STDOS.[{0}] AS ESTADO", _
                                                 State.NameField))
                ' The main table and the business-line and state tables are resolved through
                ' Functions.GetHeaderTableName, not through the CLS_MAESTRA instance built above.
                Command.AppendLine(String.Format(" FROM [{0}] CLNT ", _
                                                 Functions.GetHeaderTableName(BookName)))
                ' The executive join compares EXC.[IdEjecutivo] with CLNT.[ExecutiveId], whereas
                ' GetSimpleSearchTable joins the executive table on [Id].
                Command.AppendLine(String.Format("LEFT JOIN [{0}] EXC ON EXC.[{2}]=CLNT.[{1}] ", _
                                                 HeaderName, "ExecutiveId", "IdEjecutivo"))
                Command.AppendLine(String.Format("LEFT JOIN [{0}] LN ON LN.[{2}]=CLNT.[{1}] ", _
                                                 Functions.GetHeaderTableName(MarketingTools.eBooks.eLineaNegocio), "CoreBusinessId", "Id"))
                Command.AppendLine(String.Format("LEFT JOIN [{0}] STDOS ON STDOS.[{2}]=CLNT.[{1}] ", _
                                                 Functions.GetHeaderTableName(CampainTools.eBooks.eEstado), "IdEstado", "Id"))
                Command.AppendLine(String.Format("WHERE CLNT.[{0}]>0 AND CLNT.[{1}]=1 ORDER BY CLNT.[{2}]", _
                                                 "Id", "IsActive", "NombreComercial"))
                Dim Table As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Command.ToString, ConnectionString)
                retVal = Table
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al recuperar la informacion de Marcas. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Builds a statistics row set for a closing date and hotel. The stat codes are first turned
    ''' into Ids from the TabConf book; then PVBook3 rows are returned, each with many scalar counts
    ''' and sums computed by subqueries.
    ''' </summary>
    Public Function GetStatisticReport(CloseDate As Date, HotelId As Integer, StatCode1 As String, StatCode2 As String) As DataTable
        Dim retVal As DataTable = Nothing
        Dim PVBook As String
        Dim PVBook2 As String
        Dim PVBook3 As String
        Dim InventarioBook As String
        Dim TrabajadorBook As String
        Dim DepartmentBook As String
        Dim GeneralConfig As CLS_GeneralConfigInfo
        Dim CMD As StringBuilder
        Try
            ' StatCode1 is required. An empty value raises the "clave de estacionamiento"
            ' exception, which the Catch rewraps.
            If Not String.IsNullOrEmpty(StatCode1) Then
                GeneralConfig = CLS_GeneralConfigDAL.GetEntityObject
                ' The general configuration must have a positive Id before any book is resolved.
                If GeneralConfig.Id > 0 Then
                    With New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                        ' Five of the six books come from the configuration or catalog ids;
                        ' TrabajadorBook is this class's own BookName.
                        PVBook = .GetHeaderTableName(GeneralConfig.TabConfBookId)
                        PVBook2 = .GetHeaderTableName(GeneralConfig.FR240010BookId)
                        PVBook3 = .GetHeaderTableName(GeneralConfig.Tab_EstBookId)
                        InventarioBook = .GetHeaderTableName(eBooks.eEntrada)
                        TrabajadorBook = .GetHeaderTableName(BookName)
                        DepartmentBook = .GetHeaderTableName(CampainTools.eBooks.eEjecutivoCuentas)
                        ' Only PVBook and PVBook2 are checked before use. The other four names go
                        ' into the SQL as they are returned.
                        If Not String.IsNullOrEmpty(PVBook) Then
                            If Not String.IsNullOrEmpty(PVBook2) Then
                                ' StatCodeId2 starts at 0, so when StatCode2 is empty it fails the
                                ' "> 0" test below and the second code is left out.
                                Dim StatCodeId2 As Object = 0
                                ' ExecuteScalar returns the Id of the PVBook row whose Clave
                                ' matches the escaped code for this hotel.
                                Dim StatCodeId1 As Object = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT Id FROM [{0}] WHERE Clave='{1}' AND IdHotel={2}", _
                                                                                                             PVBook, sqlEscape(StatCode1), HotelId), _
                                                                                                 ConnectionString)
                                If Not String.IsNullOrEmpty(StatCode2) Then
                                    StatCodeId2 = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT Id FROM [{0}] WHERE Clave='{1}' AND IdHotel={2}", _
                                                                                                             PVBook, sqlEscape(StatCode2), HotelId), _
                                                                                                 ConnectionString)
                                End If
                                ' The lookup result must be non-Nothing, numeric and positive.
                                ' IsNumeric runs before CInt, so a non-numeric value never reaches
                                ' the conversion.
                                If Not StatCodeId1 Is Nothing AndAlso IsNumeric(StatCodeId1) AndAlso CInt(StatCodeId1) > 0 Then
                                    Dim StatCodeFieldValue As String = String.Format("'{0}'", StatCodeId1)
                                    Dim StatCodeFieldValue2 As String = String.Empty

                                    If Not StatCodeId2 Is Nothing AndAlso IsNumeric(StatCodeId2) AndAlso CInt(StatCodeId2) > 0 Then
                                        StatCodeFieldValue2 = String.Format("'{0}'", StatCodeId2)
                                    End If
                                    ' The Id is wrapped in quotes, giving for example "'12' IN
                                    ' (SELECT [PuntoVentaId] FROM [book2])". This condition does
                                    ' not refer to any outer row, so it has the same value for
                                    ' every row: true when that Id appears anywhere in the book.
                                    Dim statCodeField As String = String.Format("{1} IN (SELECT [PuntoVentaId] FROM [{0}])", PVBook2, StatCodeFieldValue)
                                    Dim statCodeField2 As String = String.Empty
                                    Dim SdoInicialCommand As New StringBuilder(String.Format("WHERE {0}", statCodeField))
                                    Dim InvSdoInicialCommand As New StringBuilder(String.Format("{1} IN (SELECT [PuntoVentaId] FROM [{0}])", PVBook2, StatCodeFieldValue))
                                    If Not String.IsNullOrEmpty(StatCodeFieldValue2) Then
                                        statCodeField2 = String.Format("{1} IN (SELECT [PuntoVentaId] FROM [{0}])", PVBook2, StatCodeFieldValue2)
                                        SdoInicialCommand.Append(String.Format(" OR {0}", statCodeField2))
                                        InvSdoInicialCommand.Append(String.Format(" OR {1} IN (SELECT [PuntoVentaId] FROM [{0}])", PVBook2, StatCodeFieldValue2))
                                    End If

                                    CMD = New StringBuilder
                                    ' Every column after est.* is a scalar subquery, so the same
                                    ' totals are repeated on each est row.
                                    CMD.AppendLine(String.Format("SELECT est.*,(SELECT COUNT(*) FROM [{1}] ent WHERE ent.[Id] IN (SELECT [EntradaId] FROM [{0}])) AS Entradas", _
                                                                 PVBook3, InventarioBook))
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}]) AS Ejecutivos", DepartmentBook))
                                    ' CONVERT(date, ...) drops the time of FechaCierre, so the
                                    ' daily count matches every closing on the formatted
                                    ' CloseDate.
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}] mv WHERE CONVERT(date,mv.[FechaCierre])='{1}') AS MovimientosDia", _
                                                                 PVBook2, Format(CloseDate, "yyyy-MM-dd")))
                                    ' The month count keeps closings in the same month and year as
                                    ' CloseDate, up to CloseDate.
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}] mv WHERE MONTH(mv.[FechaCierre])=MONTH('{1}') AND YEAR(mv.[FechaCierre])=YEAR('{1}') AND mv.[FechaCierre]<='{1}') AS MovimientosMes", _
                                                                 PVBook2, Format(CloseDate, "yyyy-MM-dd")))
                                    ' The yearly count and the yearly amount keep closings from
                                    ' the start of CloseDate's year up to CloseDate. Like the
                                    ' daily and monthly figures, they cover all rows of PVBook2,
                                    ' with no hotel filter.
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}] mv WHERE YEAR(mv.[FechaCierre])=YEAR('{1}') AND mv.[FechaCierre]<='{1}') AS MovimientosAnio", _
                                                                 PVBook2, Format(CloseDate, "yyyy-MM-dd")))
                                    CMD.AppendLine(String.Format(",(SELECT ISNULL(SUM(mv.[Importe]),0) FROM [{0}] mv WHERE CONVERT(date,mv.[FechaCierre])='{1}') AS ImporteDia", _
                                                                 PVBook2, Format(CloseDate, "yyyy-MM-dd")))
                                    CMD.AppendLine(String.Format(",(SELECT ISNULL(SUM(mv.[Importe]),0) FROM [{0}] mv WHERE YEAR(mv.[FechaCierre])=YEAR('{1}') AND mv.[FechaCierre]<='{1}') AS ImporteAnio", _
                                                                 PVBook2, Format(CloseDate, "yyyy-MM-dd")))
                                    ' The totals, first and last closing, average and maximum
                                    ' amounts are computed over the whole of PVBook2, with no date
                                    ' or hotel condition.
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}]) AS TotalMovimientos", PVBook2))
                                    CMD.AppendLine(String.Format(",(SELECT ISNULL(SUM([Importe]),0) FROM [{0}]) AS ImporteTotal", PVBook2))
                                    CMD.AppendLine(String.Format(",(SELECT MAX([FechaCierre]) FROM [{0}]) AS UltimoCierre", PVBook2))
                                    CMD.AppendLine(String.Format(",(SELECT MIN([FechaCierre]) FROM [{0}]) AS PrimerCierre", PVBook2))
                                    CMD.AppendLine(String.Format(",(SELECT ISNULL(AVG([Importe]),0) FROM [{0}]) AS ImportePromedio", PVBook2))
                                    CMD.AppendLine(String.Format(",(SELECT ISNULL(MAX([Importe]),0) FROM [{0}]) AS ImporteMaximo", PVBook2))
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}]", PVBook3))
                                    ' Estadisticas is the only count restricted to the hotel and
                                    ' the first stat-code condition.
                                    CMD.AppendLine(String.Format(" WHERE [{0}].[IdHotel]={2} AND {1}) AS Estadisticas", _
                                                                 PVBook3, statCodeField, HotelId))
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}]", InventarioBook))
                                    CMD.AppendLine(String.Format(" WHERE [{1}].[Id] IN (SELECT [EntradaId] FROM [{0}])) AS EntradasMovimiento", _
                                                                 PVBook2, InventarioBook))
                                    ' Trabajadores counts records of this book whose Id is
                                    ' referenced by TrabajadorId in PVBook3; TrabajadoresActivos
                                    ' counts rows with IsActive = 1.
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}] trb", TrabajadorBook))
                                    CMD.AppendLine(String.Format(" WHERE trb.[Id] IN (SELECT [TrabajadorId] FROM [{0}])) AS Trabajadores", PVBook3))
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}]", DepartmentBook))
                                    CMD.AppendLine(String.Format(" WHERE [{0}].[IsActive]=1) AS EjecutivosActivos", DepartmentBook))
                                    CMD.AppendLine(String.Format(",(SELECT COUNT(*) FROM [{0}] WHERE [IsActive]=1) AS TrabajadoresActivos", TrabajadorBook))
                                    CMD.AppendLine("FROM (")
                                    ' The Cierre derived table holds at most one row: the latest
                                    ' closing for the hotel on or before CloseDate. When no such
                                    ' closing exists, the CROSS JOIN returns no rows at all.
                                    CMD.AppendLine(String.Format("SELECT TOP 1 cr.[FechaCierre] FROM [{0}] cr WHERE cr.[FechaCierre]<='{1}'", _
                                                                 PVBook2, Format(CloseDate, "yyyy-MM-dd")))
                                    CMD.AppendLine(String.Format(" AND cr.[IdHotel]={1} ORDER BY cr.[FechaCierre] DESC", PVBook2, HotelId))
                                    ' The CROSS JOIN with PVBook3 produces one result row per
                                    ' PVBook3 row, each carrying the same scalar columns.
                                    CMD.AppendLine(String.Format(") Cierre CROSS JOIN [{0}] est", PVBook3, DepartmentBook, InventarioBook))
                                    retVal = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(CMD.ToString, ConnectionString)
                                Else
                                    ' A code with no positive numeric Id for this hotel raises
                                    ' this exception, which the Catch rewraps with the report
                                    ' prefix.
                                    Throw New Exception("No se ha encontrado ningún valor referente a el estacionamiento con la clave proporcionada.")
                                End If
                            Else
                                Throw New Exception("No se han definido los catalogos del punto de venta.")
                            End If
                        Else
                            Throw New Exception("No se han definido los catalogos del punto de venta.")
                        End If
                    End With
                Else
                    Throw New Exception("No se ha definido un Hotel.")
                End If
            Else
                Throw New Exception("No se ha definido una clave de estaciomaniento.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error al intentar generar el reporte estadistico. {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return retVal
    End Function
End Class
End Namespace
