' Holds one client's data as mutable properties whose strings start empty. A nested FieldName
' class pairs each property with a constant string name, and the eClientType enum classifies the
' client.
Namespace PRILAZA_NET.EntityObjects

Public Class CLS_ClientInfo

    Public Property Id As Integer
    Public Property Code As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property Address As String = String.Empty
    Public Property Email As String = String.Empty
    Public Property Password As String = String.Empty
    Public Property Comments As String = String.Empty
    ''' <summary>
    ''' CreationDate has no initializer, so it stays DateTime.MinValue until set.
    ''' </summary>
    Public Property CreationDate As DateTime
    Public Property ParentId As Integer
    ''' <summary>
    ''' When not assigned, ClientType is Normal, the enum's zero value; CLS_LicenseInfo reuses this
    ''' enum.
    ''' </summary>
    Public Property ClientType As eClientType
    Public Property PhoneNumber As String = String.Empty

    Public Class FieldName
        Public Const Id As String = "ID"
        Public Const Code As String = "CVE_CLIENTE"
        Public Const Name As String = "NOMBRE"
        Public Const Address As String = "DIRECCION"
        Public Const Email As String = "CORREO"
        Public Const Password As String = "PASSWORD"
        Public Const Comments As String = "COMO"
        Public Const CreationDate As String = "FHA_ALTA"
        Public Const ParentId As String = "CVE_PADRE"
        Public Const ClientType As String = "TIPO_CLIENTE"
        Public Const PhoneNumber As String = "TELEFONO"
    End Class

    Public Enum eClientType
        Normal = 0
        Reseller = 1
    End Enum
End Class

End Namespace
