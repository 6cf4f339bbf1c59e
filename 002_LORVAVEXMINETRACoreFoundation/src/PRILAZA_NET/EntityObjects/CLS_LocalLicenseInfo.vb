' Holds one license record as plain properties, with FieldName giving each property a coded key
' string. The class has no logic of its own: values are read and written through the properties,
' and the FieldName constants give the matching key for each one.
Namespace PRILAZA_NET.EntityObjects

    Public Class CLS_LocalLicenseInfo
        ''' <summary>
        ''' Keys run FIELD01 to FIELD14 in the same order as the properties, then Enabled takes
        ''' FIELD16; no key here uses FIELD15.
        ''' </summary>
        Public Class FieldName
            Public Const LicenseId As String = "FIELD01"
            Public Const ClientId As String = "FIELD02"
            Public Const ClientType As String = "FIELD03"
            Public Const ProjectId As String = "FIELD04"
            Public Const ProjectName As String = "FIELD05"
            Public Const ExpirationDate As String = "FIELD06"
            Public Const MaxProjects As String = "FIELD07"
            Public Const MaxUsers As String = "FIELD08"
            Public Const LicenseStatus As String = "FIELD09"
            Public Const LastVerification As String = "FIELD10"
            Public Const LicenseType As String = "FIELD11"
            Public Const LicenseCode As String = "FIELD12"
            Public Const IsLibrary As String = "FIELD13"
            Public Const ProductVersion As String = "FIELD14"

            Public Const Enabled As String = "FIELD16"
        End Class

        ''' <summary>
        ''' Starts at -1, while the other Integer properties start at 0 until set.
        ''' </summary>
        Public Property LicenseId As Integer = -1
        Public Property ClientId As Integer

        Public Property ClientType As CLS_ClientInfo.eClientType
        Public Property ProjectId As Integer
        Public Property ProjectName As String
        Public Property ExpirationDate As Date
        Public Property MaxProjects As Integer
        Public Property MaxUsers As Integer

        ''' <summary>
        ''' Status and type are enums declared on CLS_LicenseInfo, as ClientType above uses an enum
        ''' declared on CLS_ClientInfo.
        ''' </summary>
        Public Property LicenseStatus As CLS_LicenseInfo.eStatus
        Public Property LastVerification As Date
        Public Property LicenseType As CLS_LicenseInfo.eType
        Public Property LicenseCode As String
        Public Property IsLibrary As Boolean
        Public Property ProductVersion As String

        Public Property Enabled As Boolean
    End Class

End Namespace
