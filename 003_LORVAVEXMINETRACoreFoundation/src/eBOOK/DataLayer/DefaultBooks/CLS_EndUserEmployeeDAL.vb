Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Data access for the book named by BookName. It reads rows from the book's header table into
    ''' CLS_EmployeeUserInfo objects, writes entities back through InsertinBook and UpdateinBook,
    ''' and builds lookup and report tables. Every query first resolves the physical table name
    ''' through a new CLS_MAESTRA that is given this instance's ConnectionString, so that property
    ''' must be set before any call.
    ''' </summary>
    Public Class CLS_EndUserEmployeeDAL
        ''' <summary>
        ''' Logical book name. GetHeaderTableName turns it into the physical table name, and Insert
        ''' and Update pass it unchanged to InsertinBook and UpdateinBook. The overloads that take a
        ''' BookId resolve their table from that id instead.
        ''' </summary>
        Public Const BookName = "eEmployeeUser"
        Public Sub New()
            ' The global system connection string is copied only when the config object exists and
            ' the string is non-empty. Otherwise ConnectionString stays Nothing and the caller has
            ' to assign it before using any method.
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Read by every method here. It is handed both to SqlHelper and to each CLS_MAESTRA
        ''' created for a table-name lookup, so both always use the same database.
        ''' </summary>
        Public Property ConnectionString As String
        ''' <summary>
        ''' Maps one DataRow to a new entity. This is the single conversion point used by every
        ''' lookup overload and by FindBy. Text columns go through ToString().Trim(), so a DBNull
        ''' text column becomes an empty string. Numeric and flag columns are guarded with IsDBNull
        ''' and otherwise keep the entity's default value. Every column named here must exist in the
        ''' row's table; a missing one makes the indexer throw, and the Catch below rewraps that
        ''' error.
        ''' </summary>
        Public Function GetContactInfo(Row As DataRow) As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo
            Try
                ' A Nothing row is turned into an exception here, and the Catch below formats and
                ' rethrows it like any other failure.
                If Row Is Nothing Then
                    Throw New Exception("No existe información con ese Id")
                End If

                Dim Result As New CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo()
                With Result
                    .City = Row(FieldNames.CityField).ToString().Trim()
                    .RFC = Row(FieldNames.RFCField).ToString().Trim()
                    .NumEmpleado = Row(FieldNames.NumEmpleadoField).ToString().Trim()
                    ' ClientId, Id and StateId are set only for non-null values, through CInt. A
                    ' DBNull leaves the entity's default in place.
                    If Not IsDBNull(Row(FieldNames.ClientIdField)) Then
                        .ClientId = CInt(Row(FieldNames.ClientIdField))
                    End If
                    .District = Row(FieldNames.DistrictField).ToString().Trim()
                    .Email = Row(FieldNames.EmailField).ToString().Trim()
                    If Not IsDBNull(Row(FieldNames.ExtensionField)) Then
                        ' An empty Extension column becomes 0; any other value is assigned raw,
                        ' and late binding converts it to the property's type. IIf evaluates both
                        ' branches, but both are plain values here, so that has no side effect.
                        .Extension = IIf(Row(FieldNames.ExtensionField) = String.Empty, 0, Row(FieldNames.ExtensionField))
                    End If
                    .Fax = Row(FieldNames.FaxField).ToString().Trim()
                    .FaxExtension = Row(FieldNames.FaxExtensionField).ToString().Trim()
                    If Not IsDBNull(Row(FieldNames.IdField)) Then
                        .Id = CInt(Row(FieldNames.IdField))
                    End If
                    ' The flags are only ever switched to True. A DBNull or any value other than 1
                    ' leaves the default; for example, IsActive stored as 0 keeps whatever the new
                    ' entity started with. Insert and Update write these flags back as 1 or 0,
                    ' which matches this rule.
                    If Not IsDBNull(Row(FieldNames.IsActiveField)) AndAlso Row(FieldNames.IsActiveField) = 1 Then .IsActive = True
                    If Not IsDBNull(Row(FieldNames.IsWhoDecidesField)) AndAlso Row(FieldNames.IsWhoDecidesField) = 1 Then .IsWhoDecides = True
                    .Name = Row(FieldNames.NameField).ToString().Trim()
                    .Password = Row(FieldNames.PasswordField).ToString().Trim()
                    .Position = Row(FieldNames.PositionField).ToString().Trim()
                    .PostCode = Row(FieldNames.PostCodeField).ToString().Trim()
                    If Not IsDBNull(Row(FieldNames.StateIdField)) Then
                        .StateId = CInt(Row(FieldNames.StateIdField))
                    End If
                    .Street = Row(FieldNames.StreetField).ToString().Trim()
                    .Telephone = Row(FieldNames.TelephoneField).ToString().Trim()
                    .Telephone2 = Row(FieldNames.Telephone2Field).ToString().Trim()
                    .UserName = Row(FieldNames.UserNameField).ToString().Trim()
                    ' DirectoryCode, Empresa, Notas and AdminUser are FieldNames members without
                    ' the Field suffix, but they are used the same way, as column keys.
                    .DirectoryCode = Row(FieldNames.DirectoryCode).ToString.Trim()
                    .Empresa = Row(FieldNames.Empresa).ToString().Trim()
                    .Notas = Row(FieldNames.Notas).ToString().Trim()
                    ' AdminUser receives the raw column value when it is not null, and VB converts
                    ' it implicitly to the property's type.
                    If Not IsDBNull(Row(FieldNames.AdminUser)) Then
                        .AdminUser = Row(FieldNames.AdminUser)
                    End If
                End With
                Return Result

            Catch ex As Exception
                ' Every failure is written to the console and rethrown as a plain Exception whose
                ' text embeds the original message through the ErrorMessage template. The caller
                ' therefore sees this message, not the original exception type.
                Dim msg = String.Format(ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Looks up one entity by numeric Id in this book's table. Returns Nothing when no row
        ''' matches. If several rows match, only the first row returned by the query is used.
        ''' </summary>
        Public Function GetContactInfo(Id As Integer) As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo
            Dim Result As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo = Nothing
            Try
                ' A CLS_MAESTRA instance is created for each call and shares this class's
                ' connection string, so the lookup and the data query run against the same
                ' database.
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                ' The EBookAullButId template receives the table name, the column to match and the
                ' value. The Id is formatted into the query text rather than passed as a
                ' parameter.
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.EBookAullButId, TableName, FieldNames.IdField, Id), ConnectionString)
                ' Both a Nothing table and an empty table fall through, and the method returns
                ' Nothing.
                If Tabla IsNot Nothing Then
                    If Tabla.Rows.Count > 0 Then
                        Result = GetContactInfo(Tabla.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Same as the Id lookup, except that the table comes from BookId instead of BookName. This
        ''' lets it read another book's rows, provided that table has every column
        ''' GetContactInfo(Row) reads.
        ''' </summary>
        Public Function GetContactInfo(ContactId As Integer, BookId As Integer) As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo
            Dim Result As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo = Nothing
            Try
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookId)
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.EBookAullButId, TableName, FieldNames.IdField, ContactId), ConnectionString)
                If Tabla IsNot Nothing Then
                    If Tabla.Rows.Count > 0 Then
                        Result = GetContactInfo(Tabla.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(CoreFoundation.eBook.ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Looks up a row by user name and password together. Each argument is null-coalesced to an
        ''' empty string and passed through sqlEscape before it is formatted into the
        ''' EBookAullByUserNameAndPassword template. Returns the first matching row's entity, or
        ''' Nothing when nothing matches.
        ''' </summary>
        Public Function GetContactInfo(UserName As String, Password As String) As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo
            Dim Result As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo = Nothing
            Try
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.EBookAullByUserNameAndPassword, TableName, FieldNames.UserNameField, ModFunciones.sqlEscape(If(UserName, String.Empty)), FieldNames.PasswordField, ModFunciones.sqlEscape(If(Password, String.Empty))), ConnectionString)
                If Tabla IsNot Nothing Then
                    If Tabla.Rows.Count > 0 Then
                        Result = GetContactInfo(Tabla.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(CoreFoundation.eBook.ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Looks up a row by employee number. It reuses the EBookAullButId template with
        ''' NumEmpleadoField as the column, and passes an escaped text value where the Id lookup
        ''' passes an integer.
        ''' </summary>
        Public Function GetContactInfoByNumEmpleado(NumEmpleado As String) As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo
            Dim Result As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo = Nothing
            Try
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.EBookAullButId, TableName, FieldNames.NumEmpleadoField, ModFunciones.sqlEscape(If(NumEmpleado, String.Empty))), ConnectionString)
                If Tabla IsNot Nothing Then
                    If Tabla.Rows.Count > 0 Then
                        Result = GetContactInfo(Tabla.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(CoreFoundation.eBook.ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Looks up a row by user name alone, through the EBookAullByUserName template. A Nothing
        ''' user name is searched as an empty string.
        ''' </summary>
        Public Function GetContactInfo(UserName As String) As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo
            Dim Result As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo = Nothing
            Try
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.EBookAullByUserName, TableName, FieldNames.UserNameField, ModFunciones.sqlEscape(If(UserName, String.Empty))), ConnectionString)
                If Tabla IsNot Nothing Then
                    If Tabla.Rows.Count > 0 Then
                        Result = GetContactInfo(Tabla.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(CoreFoundation.eBook.ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' ClaveSupplier is matched against the ClientIdField column. The method returns the first
        ''' matching row's entity, or Nothing.
        ''' </summary>
        Public Function GetContactInfoByClaveSupplier(ClaveSupplier As Integer) As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo
            Dim Result As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo = Nothing
            Try
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.EBookAullButId, TableName, FieldNames.ClientIdField, ClaveSupplier), ConnectionString)
                If Tabla IsNot Nothing Then
                    If Tabla.Rows.Count > 0 Then
                        Result = GetContactInfo(Tabla.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(CoreFoundation.eBook.ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Passes a fresh default entity to FindBy. Because it matches the default that FindBy
        ''' builds for comparison, no field conditions are added and only the IsActive = 1 filter
        ''' remains. The result is every active row, or Nothing when there are none.
        ''' </summary>
        Public Function GetContactsList() As List(Of CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo)
            Return FindBy(New CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo())
        End Function

        ''' <summary>
        ''' Builds one CLS_FieldValues entry per column, each holding the column name, the value and
        ''' a Texto or Numero tag, and hands the list to InsertinBook. Returns InsertinBook's
        ''' integer result. Id and AdminUser are not sent.
        ''' </summary>
        Public Function Insert(Contact As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo) As Integer
            Try
                If Contact Is Nothing Then
                    ' A Nothing contact is rejected before any field is read. The Catch then
                    ' rewraps the message like any other error.
                    Throw New Exception("Se necesita un objeto de tipo  Estado() para guardarlo.")
                End If

                Dim Result As Integer
                Dim Fields As New List(Of CLS_FieldValues)
                With Contact
                    Fields.Add(New CLS_FieldValues(FieldNames.RFCField, .RFC, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.NumEmpleadoField, .NumEmpleado, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.CityField, .City, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.ClientIdField, .ClientId, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.DistrictField, .District, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.EmailField, .Email, ModEnums.FieldType.Texto))
                    ' Extension is tagged Texto even though it is read back as a number; FindBy
                    ' likewise compares it as text and quotes it.
                    Fields.Add(New CLS_FieldValues(FieldNames.ExtensionField, .Extension, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.FaxField, .Fax, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.FaxExtensionField, .FaxExtension, ModEnums.FieldType.Texto))
                    ' Booleans are stored as 1 or 0, the only encoding GetContactInfo(Row) reads
                    ' back as True.
                    Fields.Add(New CLS_FieldValues(FieldNames.IsActiveField, IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.IsWhoDecidesField, IIf(.IsWhoDecides, 1, 0), ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.NameField, .Name, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.PasswordField, .Password, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.PositionField, .Position, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.PostCodeField, .PostCode, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.StateIdField, .StateId, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.StreetField, .Street, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.TelephoneField, .Telephone, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.Telephone2Field, .Telephone2, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.UserNameField, .UserName, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.DirectoryCode, .DirectoryCode, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.Empresa, .Empresa, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.Notas, .Notas, ModEnums.FieldType.Texto))

                    ' InsertinBook receives the logical book name, not the resolved table name,
                    ' together with this instance's connection string.
                    Result = InsertinBook(BookName, Fields, Nothing, ConnectionString)
                End With
                Return Result
            Catch ex As Exception
                Dim msg = String.Format(ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Sends the same field list as Insert with Id added first, and also passes .Id separately
        ''' to UpdateinBook as the row key. Contact is not checked for Nothing here. A Nothing
        ''' argument fails on the first member access and surfaces through the Catch below.
        ''' </summary>
        Public Function Update(Contact As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo) As Integer
            Try
                Dim Result As Integer
                Dim Fields As New List(Of CLS_FieldValues)
                With Contact
                    Fields.Add(New CLS_FieldValues(FieldNames.IdField, .Id, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.RFCField, .RFC, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.NumEmpleadoField, .NumEmpleado, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.CityField, .City, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.ClientIdField, .ClientId, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.DistrictField, .District, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.EmailField, .Email, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.ExtensionField, .Extension, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.FaxField, .Fax, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.FaxExtensionField, .FaxExtension, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.IsActiveField, IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.IsWhoDecidesField, IIf(.IsWhoDecides, 1, 0), ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.NameField, .Name, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.PasswordField, .Password, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.PositionField, .Position, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.PostCodeField, .PostCode, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.StateIdField, .StateId, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues(FieldNames.StreetField, .Street, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.TelephoneField, .Telephone, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.Telephone2Field, .Telephone2, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.UserNameField, .UserName, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.DirectoryCode, .DirectoryCode, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.Empresa, .Empresa, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues(FieldNames.Notas, .Notas, ModEnums.FieldType.Texto))

                    Result = UpdateinBook(BookName, Fields, Nothing, .Id, ConnectionString)
                End With
                Return Result
            Catch ex As Exception
                ' This Catch prefixes "Error: " to the message instead of using the ErrorMessage
                ' template that the other methods use, so callers matching message text must
                ' handle both forms.
                Dim msg = "Error: " + ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Query by example. Each property of User that differs from a freshly built default entity
        ''' adds one equality condition, the conditions are joined with AND, and IsActive = 1 is
        ''' always appended. For example, a User with only City = "Leon" and ClientId = 5 set gives
        ''' "&lt;City column&gt;=N'Leon' AND &lt;ClientId column&gt;=5 AND IsActive = 1". Returns
        ''' Nothing when no rows come back.
        ''' </summary>
        Public Function FindBy(User As CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo) As List(Of CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo)
            Try
                If User Is Nothing Then
                    Throw New Exception("No se puede realizar la búsqueda del libro " + BookName + ". El valor del usuario es Nothing.")
                End If
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                ' If the book's table cannot be resolved, the method throws before any SQL is
                ' built. The Catch then wraps this message a second time with the ErrorMessage
                ' template.
                If String.IsNullOrEmpty(TableName) Then
                    Throw New Exception(String.Format(ModFunciones.ErrorMessages.AnyObject, BookName))
                End If

                Dim CondicionWhere As New StringBuilder()
                ' This default entity is the baseline that decides which properties count as
                ' search criteria. A property equal to its default adds no condition, so a default
                ' value itself can never be used as a filter.
                Dim DefaultUser As New CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo()
                With User
                    ' The text comparisons call ToString().Trim() on both sides, so the argument's
                    ' text properties and the default's must not be Nothing for these checks.
                    ' Values that differ only by surrounding spaces count as unchanged.
                    If .RFC.ToString.Trim() <> DefaultUser.RFC.ToString.Trim() Then
                        ' " AND " is added only when the builder already holds a condition. This
                        ' keeps the first condition free of a leading separator, whichever field
                        ' it comes from.
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        ' The N'...' literal marks a Unicode string for SQL Server. Text values
                        ' pass through sqlEscape before they are placed between the quotes.
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.RFCField, ModFunciones.sqlEscape(User.RFC))
                    End If
                    If .NumEmpleado.ToString.Trim() <> DefaultUser.NumEmpleado.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.NumEmpleadoField, ModFunciones.sqlEscape(User.NumEmpleado))
                    End If
                    If .City.ToString.Trim() <> DefaultUser.City.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.CityField, ModFunciones.sqlEscape(User.City))
                    End If
                    ' The integer fields ClientId and Id are compared numerically and written
                    ' without quotes.
                    If .ClientId <> DefaultUser.ClientId Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}={1}", FieldNames.ClientIdField, User.ClientId)
                    End If
                    If .District.ToString.Trim() <> DefaultUser.District.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.DistrictField, ModFunciones.sqlEscape(User.District))
                    End If
                    If .Email.ToString.Trim() <> DefaultUser.Email.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.EmailField, ModFunciones.sqlEscape(User.Email))
                    End If
                    ' Extension is compared by its string form and written as quoted text,
                    ' consistent with the Texto tag used in Insert and Update.
                    If .Extension.ToString.Trim() <> DefaultUser.Extension.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.ExtensionField, ModFunciones.sqlEscape(CStr(User.Extension)))
                    End If
                    If .Fax.ToString.Trim() <> DefaultUser.Fax.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.FaxField, ModFunciones.sqlEscape(User.Fax))
                    End If
                    If .Id <> DefaultUser.Id Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}={1}", FieldNames.IdField, User.Id)
                    End If
                    If .Name.ToString.Trim() <> DefaultUser.Name.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.NameField, ModFunciones.sqlEscape(User.Name))
                    End If
                    ' A non-default Password becomes an ordinary equality filter, just like the
                    ' other text fields.
                    If .Password.ToString.Trim() <> DefaultUser.Password.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.PasswordField, ModFunciones.sqlEscape(User.Password))
                    End If
                    If .Position.ToString.Trim() <> DefaultUser.Position.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.PositionField, ModFunciones.sqlEscape(User.Position))
                    End If
                    If .PostCode.ToString.Trim() <> DefaultUser.PostCode.ToString.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.PostCodeField, ModFunciones.sqlEscape(User.PostCode))
                    End If
                    ' StateId is compared numerically but, unlike ClientId and Id, is written
                    ' inside N'...' quotes.
                    If .StateId <> DefaultUser.StateId Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.StateIdField, User.StateId)
                    End If
                    ' The extra Trim on the default side does not change the result; Street,
                    ' Telephone and Telephone2 follow the same trimmed comparison as the other
                    ' text fields.
                    If .Street.ToString.Trim() <> DefaultUser.Street.ToString.Trim.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.StreetField, ModFunciones.sqlEscape(User.Street))
                    End If
                    If .Telephone.ToString.Trim() <> DefaultUser.Telephone.ToString.Trim.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.TelephoneField, ModFunciones.sqlEscape(User.Telephone))
                    End If
                    If .Telephone2.ToString.Trim() <> DefaultUser.Telephone2.ToString.Trim.Trim() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.Telephone2Field, ModFunciones.sqlEscape(User.Telephone2))
                    End If
                    ' UserName is compared trimmed and lower-cased, so a value differing from the
                    ' default only in case or spacing adds no filter. When it does differ, the
                    ' escaped value is written with its original casing.
                    If .UserName.Trim().ToLower() <> DefaultUser.UserName.Trim.ToLower() Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.UserNameField, ModFunciones.sqlEscape(User.UserName))
                    End If
                    ' DirectoryCode, Empresa and Notas use String.Compare with ignoreCase set to
                    ' True. This tolerates Nothing, which compares equal to Nothing and sorts
                    ' before any string, but unlike the fields above it does not trim.
                    If String.Compare(.DirectoryCode, DefaultUser.DirectoryCode, True) <> 0 Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.DirectoryCode, ModFunciones.sqlEscape(User.DirectoryCode))
                    End If
                    If String.Compare(.Empresa, DefaultUser.Empresa, True) <> 0 Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.Empresa, ModFunciones.sqlEscape(User.Empresa))
                    End If
                    If String.Compare(.Notas, DefaultUser.Notas, True) <> 0 Then
                        If CondicionWhere.ToString().Trim() <> String.Empty Then
                            CondicionWhere.Append(" AND ")
                        End If
                        CondicionWhere.AppendFormat("{0}=N'{1}'", FieldNames.Notas, ModFunciones.sqlEscape(User.Notas))
                    End If
                End With

                ' The active filter is always appended, so FindBy never returns inactive rows. The
                ' column name IsActive is hard-coded here rather than taken from
                ' FieldNames.IsActiveField.
                If CondicionWhere.ToString().Trim() <> String.Empty Then
                    CondicionWhere.Append(" AND ")
                End If
                CondicionWhere.Append("IsActive = 1")

                ' The GetEmployeemberUser template receives the table name and the finished
                ' condition text.
                Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.GetEmployeemberUser, TableName, CondicionWhere.ToString()), ConnectionString)
                If Tabla IsNot Nothing Then
                    If Tabla.Rows.Count > 0 Then
                        Dim Result As New List(Of CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_EmployeeUserInfo)
                        For Each row As DataRow In Tabla.Rows
                            ' Rows with a null Id are skipped. If every row has a null Id, the
                            ' method returns an empty list rather than Nothing.
                            If Not IsDBNull(row(FieldNames.IdField)) Then
                                Result.Add(GetContactInfo(row))
                            End If
                        Next
                        Return Result
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(CoreFoundation.eBook.ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            ' Reached when the query returns Nothing or no rows. Callers must therefore handle
            ' both Nothing and an empty list.
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns a lookup table built from the CLS_MonedaDAL_GetSimpleHelpTable template, given
        ''' the UserName column, the Name column and this book's table. It throws when the table
        ''' name cannot be resolved.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Try
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(TableName) Then
                    Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.CLS_MonedaDAL_GetSimpleHelpTable, FieldNames.UserNameField, FieldNames.NameField, TableName), ConnectionString)
                    Return Tabla
                Else
                    Throw New Exception(String.Format(ModFunciones.ErrorMessages.AnyObject, BookName))
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(CoreFoundation.eBook.ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Same kind of lookup, but for the book identified by BookId, filtered by an escaped
        ''' DirectoryCode in which Nothing becomes an empty string. The error message still names
        ''' BookName even though the table was resolved from BookId.
        ''' </summary>
        Public Function GetSimpleHelpTable(DirectoryCode As String, BookId As Integer) As DataTable
            Try
                Dim TableName As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(BookId)
                If Not String.IsNullOrEmpty(TableName) Then
                    Dim Tabla As DataTable = SqlHelper.ExecuteDatatable(String.Format(ModFunciones.QueryMessages.CLS_MonedaDAL_GetSimpleHelpTableByDirectoryCode, TableName, ModFunciones.sqlEscape(If(DirectoryCode, String.Empty))), ConnectionString)
                    Return Tabla
                Else
                    Throw New Exception(String.Format(ModFunciones.ErrorMessages.AnyObject, BookName))
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(CoreFoundation.eBook.ModFunciones.ErrorMessages.ErrorMessage, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Builds a report for active employees with user name, name, state name, country name and
        ''' company name, ordered by name. User, Name and Company each become an optional equality
        ''' filter. The SQL is assembled here from table names resolved through this class and other
        ''' DAL classes' BookName constants.
        ''' </summary>
        Public Function GetReport(User As String, Name As String, Company As String) As DataTable
            Try
                Dim Query As String
                Dim EmployeeTableName As String
                Dim ClientTableName As String
                Dim ClientProjectTableName As String
                Dim CompanyTableName As String
                Dim StateTableName As String
                Dim CountryTableName As String

                ' One CLS_MAESTRA instance resolves all six table names. Only the employee table
                ' name is checked below.
                With New CLS_MAESTRA() With {.ConnectionString = ConnectionString}
                    EmployeeTableName = .GetHeaderTableName(BookName)
                    ClientTableName = .GetHeaderTableName(eClientBPGDaL.BookName)
                    ClientProjectTableName = .GetHeaderTableName(EmployeeProjectDAL.BookName)
                    CompanyTableName = .GetHeaderTableName(CompaniesDAL.BookName)
                    StateTableName = .GetHeaderTableName(State.BookName)
                    CountryTableName = .GetHeaderTableName(Country.BookName)
                End With

                Dim CondicionWhere As New StringBuilder()
                ' In VB, Nothing = String.Empty is True, so both a Nothing and an empty argument
                ' skip the filter. Each condition starts with " AND " because it follows the fixed
                ' IsActive clause in the WHERE.
                If Not User = String.Empty Then
                    CondicionWhere.AppendFormat(" AND {0}=N'{1}'", FieldNames.UserNameField, ModFunciones.sqlEscape(User))
                End If
                If Not Name = String.Empty Then
                    CondicionWhere.AppendFormat(" AND {0}=N'{1}'", FieldNames.NameField, ModFunciones.sqlEscape(Name))
                End If
                If Not Company = String.Empty Then
                    CondicionWhere.AppendFormat(" AND {0}=N'{1}'", CompaniesDAL.NameField, ModFunciones.sqlEscape(Company))
                End If

                If EmployeeTableName IsNot Nothing AndAlso Not EmployeeTableName.Trim() = String.Empty Then
                    Dim Tabla As DataTable
                    ' Column names are concatenated into the format string before String.Format
                    ' runs, so any brace in them would be read as a placeholder. Placeholders {0}
                    ' to {2} are the UserName, Name and company Name columns.
                    Query = String.Format("SELECT U.[{0}], U.[{1}], S.[" + State.NameField + "]" + _
                                          ", Pais.[" + Country.NameField + "]" + _
                                          ", Cmp.[{2}]", FieldNames.UserNameField, FieldNames.NameField, CompaniesDAL.NameField)
                    ' In this Format, {2} is the ClientId column. The employee joins the client on
                    ' U.ClientId = C.Id, and projects join on their own ClientId column to C.Id,
                    ' so an employee appears once per matching project row. LEFT JOINs keep
                    ' employees who have no client, company or state.
                    Query += String.Format(" FROM [{0}] U LEFT JOIN [{1}] C ON U.[{2}] = C.[" + FieldNames.IdField + "]" + _
                                           " LEFT JOIN [" + ClientProjectTableName + "] P ON P.[{2}] = C.[" + FieldNames.IdField + "]" + _
                                           " LEFT JOIN [" + CompanyTableName + "] Cmp ON U.[" + FieldNames.CompanyIdField + "] = Cmp.[" + FieldNames.IdField + "]" + _
                                           " LEFT JOIN [" + StateTableName + "] S ON U.[" + FieldNames.StateIdField + "] = S.[" + FieldNames.IdField + "]" + _
                                           " LEFT JOIN [" + CountryTableName + "] Pais ON S.[" + State.CountryIdField + "] = Pais.[" + FieldNames.IdField + "]", EmployeeTableName, ClientTableName, FieldNames.ClientIdField)
                    ' The country is reached only through the state (S.CountryId = Pais.Id), so it
                    ' stays empty when StateId does not resolve. For example, with User = "abc"
                    ' the WHERE reads "U.[IsActive column]=1 AND [UserName column]=N'abc'",
                    ' followed by ORDER BY on the name column.
                    Query += String.Format(" WHERE U.[" + FieldNames.IsActiveField + "]=1{0} ORDER BY U.[{1}]", CondicionWhere, FieldNames.NameField)

                    Tabla = SqlHelper.ExecuteDatatable(Query, ConnectionString)
                    Return Tabla
                Else
                    ' An unresolved employee table is logged and thrown here, and then logged a
                    ' second time by the Catch below.
                    Console.WriteLine(ModFunciones.ErrorMessages.GetReportUser)
                    Throw New Exception(ModFunciones.ErrorMessages.GetReportUser)
                End If
            Catch ex As Exception
                ' Unlike the other methods, this Catch rethrows the same exception object instead
                ' of wrapping it, so callers see the original exception type and message.
                Console.WriteLine(String.Format(ModFunciones.ErrorMessages.ErrorMessage, ex.Message))
                Throw ex
            End Try
        End Function
    End Class
End Namespace
