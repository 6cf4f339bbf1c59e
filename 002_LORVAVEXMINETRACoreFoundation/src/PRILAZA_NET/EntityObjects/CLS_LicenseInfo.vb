' Holds one license's data as mutable properties, with strings starting empty and two nested enums
' giving its type and status; its ClientType reuses the enum defined on CLS_ClientInfo.
Namespace PRILAZA_NET.EntityObjects

Public Class CLS_LicenseInfo

    Public Property Id As Integer
    Public Property SerialKey As String = String.Empty
    Public Property ClientId As Integer
    ''' <summary>
    ''' The three DateTime properties default to DateTime.MinValue until set.
    ''' </summary>
    Public Property CreationDate As DateTime
    Public Property ExpirationDate As DateTime
    Public Property MaximumProjects As Integer
    Public Property MaximumUsers As Integer
    ''' <summary>
    ''' Without assignment, Status is Active and LicenseType is Demo, since each is the first member
    ''' of its enum with value zero.
    ''' </summary>
    Public Property Status As eStatus
    Public Property VerificationDate As DateTime
    Public Property LicenseType As eType
    Public Property LicenseKey As String = String.Empty
    Public Property Initial As Boolean
    Public Property SecurityCode As String = String.Empty
    Public Property Email As String = String.Empty
    Public Property SecretQuestion As String = String.Empty
    Public Property SecretAnswer As String = String.Empty
    Public Property IsLibrary As Boolean
    Public Property LibraryName As String = String.Empty
    Public Property Comment As String = String.Empty
    Public Property IsMaster As Boolean
    Public Property ClientType As CLS_ClientInfo.eClientType

    Public Enum eType
        Demo
        Definitive
    End Enum

    Public Enum eStatus
        Active
        Expired
    End Enum

End Class

End Namespace
