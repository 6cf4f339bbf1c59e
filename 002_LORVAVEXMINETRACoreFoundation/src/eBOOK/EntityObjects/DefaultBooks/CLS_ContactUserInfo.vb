' Contact user record holding identity and flags, address, phones, a login name and password, plus
' ClaveCliente and EnvioAutomatico. FieldName holds one string key per property, each equal to the
' property name except Id. Id's key is lowercase num_doc, which differs in case from the NUM_DOC
' used by the other classes here. Most strings default to String.Empty, but DirectoryCode, Empresa
' and Notas do not and start as Nothing.
Namespace eBook.EntityObjects.DefaultBooks

    Public Class CLS_ContactUserInfo
        Public Class FieldName

            Public Const Id As String = "num_doc"
            Public Const ClientId As String = "ClientId"
            Public Const IsActive As String = "IsActive"
            Public Const IsWhoDecides As String = "IsWhoDecides"

            Public Const City As String = "City"
            Public Const District As String = "District"
            Public Const Email As String = "Email"
            Public Const Extension As String = "Extension"
            Public Const Fax As String = "Fax"
            Public Const FaxExtension As String = "FaxExtension"
            Public Const Name As String = "Name"
            Public Const Password As String = "Password"

            Public Const Position As String = "Position"
            Public Const PostCode As String = "PostCode"
            Public Const StateId As String = "StateId"
            Public Const Street As String = "Street"
            Public Const Telephone As String = "Telephone"
            Public Const Telephone2 As String = "Telephone2"
            Public Const UserName As String = "UserName"
            Public Const DirectoryCode As String = "DirectoryCode"

            ' NOMBRE COMERCIAL
            Public Const Empresa As String = "Empresa"
            ' NOTAS DE USUARIO
            Public Const Notas As String = "Notas"
            ' USUARIO ADMINISTRADOR
            Public Const AdminUser As String = "AdminUser"

            ' CLAVE DE CLIENTE AUTOMATICA PARA FACTURAS
            Public Const ClaveCliente As String = "ClaveCliente"

            Public Const EnvioAutomatico As String = "EnvioAutomatico"

        End Class

        Public Property Id As Integer

        Public Property ClientId As Integer

        ''' <summary>
        ''' Booleans default to False, so a new contact reads IsActive and IsWhoDecides as False
        ''' until they are set.
        ''' </summary>
        Public Property IsActive As Boolean

        Public Property IsWhoDecides As Boolean


        Public Property City As String = String.Empty


        Public Property District As String = String.Empty

        ''' <summary>
        '''  Correo electronico 1
        ''' </summary>
        ''' <returns></returns>
        Public Property Email As String = String.Empty




        ''' <summary>
        ''' Integer, unlike FaxExtension, which is text; an extension with a leading zero or
        ''' non-digit characters cannot be kept here, and an unset one is 0.
        ''' </summary>
        Public Property Extension As Integer


        Public Property Fax As String = String.Empty


        Public Property FaxExtension As String = String.Empty

        ''' <summary>
        '''  Nombre o razón social del usuario
        ''' </summary>
        ''' <returns></returns>
        Public Property Name As String = String.Empty

        Public Property Password As String = String.Empty

        Public Property Position As String = String.Empty

        Public Property PostCode As String = String.Empty

        ''' <summary>
        ''' Integer code rather than text; it defaults to 0.
        ''' </summary>
        Public Property StateId As Integer

        Public Property Street As String = String.Empty

        ''' <summary>
        ''' Teléfono principal
        ''' </summary>
        ''' <returns></returns>
        Public Property Telephone As String = String.Empty

        ''' <summary>
        ''' Teléfono alternativo
        ''' </summary>
        ''' <returns></returns>
        Public Property Telephone2 As String = String.Empty

        Public Property UserName As String = String.Empty

        ''' <summary>
        ''' These three have no initializer, so they are Nothing until assigned; code that calls
        ''' string methods on them must allow for that.
        ''' </summary>
        Public Property DirectoryCode As String

        Public Property Empresa As String

        Public Property Notas As String

        ''' <summary>
        ''' Integer rather than Boolean, defaulting to 0; this class does not define what its values
        ''' mean.
        ''' </summary>
        Public Property AdminUser As Integer

        Public Property ClaveCliente As String = String.Empty

        ''' <summary>
        ''' The explicit False matches the Boolean default, so a new contact has this off.
        ''' </summary>
        Public Property EnvioAutomatico As Boolean = False

    End Class


End Namespace
