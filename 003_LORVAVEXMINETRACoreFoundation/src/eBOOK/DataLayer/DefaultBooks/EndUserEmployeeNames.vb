
Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Column names of the end-user employees book (eEmployeeUser) under the names
    ''' CLS_EndUserEmployeeDAL reads them by: CLS_EmployeeUserInfo.FieldName, and the company id.
    ''' </summary>
    Public NotInheritable Class FieldNames
        Public Const IdField As String = CLS_EmployeeUserInfo.FieldName.Id
        Public Const RFCField As String = CLS_EmployeeUserInfo.FieldName.RFC
        Public Const NumEmpleadoField As String = CLS_EmployeeUserInfo.FieldName.NumEmpleado
        Public Const ClientIdField As String = CLS_EmployeeUserInfo.FieldName.ClientId
        Public Const CompanyIdField As String = "CompanyId"
        Public Const IsActiveField As String = CLS_EmployeeUserInfo.FieldName.IsActive
        Public Const IsWhoDecidesField As String = CLS_EmployeeUserInfo.FieldName.IsWhoDecides
        Public Const CityField As String = CLS_EmployeeUserInfo.FieldName.City
        Public Const DistrictField As String = CLS_EmployeeUserInfo.FieldName.District
        Public Const EmailField As String = CLS_EmployeeUserInfo.FieldName.Email
        Public Const ExtensionField As String = CLS_EmployeeUserInfo.FieldName.Extension
        Public Const FaxField As String = CLS_EmployeeUserInfo.FieldName.Fax
        Public Const FaxExtensionField As String = CLS_EmployeeUserInfo.FieldName.FaxExtension
        Public Const NameField As String = CLS_EmployeeUserInfo.FieldName.Name
        Public Const PasswordField As String = CLS_EmployeeUserInfo.FieldName.Password
        Public Const PositionField As String = CLS_EmployeeUserInfo.FieldName.Position
        Public Const PostCodeField As String = CLS_EmployeeUserInfo.FieldName.PostCode
        Public Const StateIdField As String = CLS_EmployeeUserInfo.FieldName.StateId
        Public Const StreetField As String = CLS_EmployeeUserInfo.FieldName.Street
        Public Const TelephoneField As String = CLS_EmployeeUserInfo.FieldName.Telephone
        Public Const Telephone2Field As String = CLS_EmployeeUserInfo.FieldName.Telephone2
        Public Const UserNameField As String = CLS_EmployeeUserInfo.FieldName.UserName
        Public Const DirectoryCode As String = CLS_EmployeeUserInfo.FieldName.DirectoryCode
        Public Const Empresa As String = CLS_EmployeeUserInfo.FieldName.Empresa
        Public Const Notas As String = CLS_EmployeeUserInfo.FieldName.Notas
        Public Const AdminUser As String = CLS_EmployeeUserInfo.FieldName.AdminUser
    End Class

    ''' <summary>The companies book (eFact_CompanyInfo) as the users report joins it.</summary>
    Public NotInheritable Class CompaniesDAL
        Public Const BookName As String = "eFact_CompanyInfo"
        Public Const NameField As String = CLS_CompaniaInfo.FieldName.NombreComercial
    End Class

    ''' <summary>The clients book as the users report joins it.</summary>
    Public NotInheritable Class eClientBPGDaL
        Public Const BookName As String = CLS_ClientDAL.BookName
    End Class

    ''' <summary>The employees' projects book as the users report joins it.</summary>
    Public NotInheritable Class EmployeeProjectDAL
        Public Const BookName As String = "eProject"
    End Class
End Namespace
