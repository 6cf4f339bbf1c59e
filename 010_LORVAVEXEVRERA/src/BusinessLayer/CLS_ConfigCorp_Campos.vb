' Declares the XML document and the settings properties that the methods part of the class moves
' between memory and the configuration file. Each property corresponds to one element's Value
' attribute. LicenseServer, LicenseUsername, LicensePassword and DbLicense map to Server,
' Username, Password and Licencia under the second Config element. All others map to same-named
' elements under the first.
Imports System.Xml

Namespace BusinessLayer
Partial Public Class CLS_ConfigCorp

#Region "Campos Adicionales"
    ''' <summary>
    ''' Shared by Read, Save, LoadXMLSchema and the private update methods; its whole content is
    ''' replaced each time a file is parsed or the schema is rebuilt.
    ''' </summary>
    Private doc As New XmlDocument()
    Public Property ConfigFileName As String
    Public Property Server As String
    Public Property Username As String
    Public Property Password As String
    Public Property DbSystem As String
    Public Property ServerPassword As String
    Public Property UsernamePassword As String
    Public Property PasswordPassword As String
    Public Property DbPass As String
    Public Property ServerWelravia As String
    Public Property UsernameWelravia As String
    Public Property PasswordWelravia As String
    Public Property DbWelravia As String
    Public Property LicenseServer As String
    Public Property LicenseUsername As String
    Public Property LicensePassword As String
    Public Property DbLicense As String
    '--->  Campos para almacenar informacion que se observee en el XML de Configuracion
    '### NO SE USARAN EN TODO LAS VERSIONES. SOLO SI SE REQUIERE
    Public Property DbMinetraServer As String
    Public Property DbMinetraUser As String
    Public Property DbMinetraPassword As String
    Public Property DbRalriRaBase As String
    Public Property LicenseCode As String
    Public Property ProjectCode As String
    Public Property ProjectName As String
    Public Property LicenseObjectId As String
    Public Property LicenseSerial As String
#End Region
End Class
End Namespace
