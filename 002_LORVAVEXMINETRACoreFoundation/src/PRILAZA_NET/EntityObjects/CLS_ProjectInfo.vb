' Carries one project's settings as plain properties: its identity, connection settings for
' several database groups, and license and library details. FieldName gives the string key for
' most of these properties. Creating an instance through the constructor leaves the string
' properties empty rather than Nothing. The class has no methods, so it neither reads nor stores
' anything itself.
Namespace PRILAZA_NET.EntityObjects

    ''' <summary>
    ''' Connection settings for one project's databases. Ebook, Password and Minetra settings each
    ''' have a Server, Database, User and Password property with a matching key in FieldName.
    ''' </summary>
    Public Class CLS_ProjectInfo

        ''' <summary>
        ''' ProjectId and the four Config keys have no property of that name in this class, and
        ''' ClientId, ConfigurationName and the Welravia properties have no key here.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "CVE_ENC"
            Public Const CreationDate As String = "FHA_ALTA"
            Public Const ProjectId As String = "PROJECTID"
            Public Const ProjectKey As String = "PROJECTKEY"
            Public Const ProjectCode As String = "PROJECTCODE"
            Public Const ProjectName As String = "PROJECTNAME"

            Public Const EbookDatabase As String = "EBOOKDATABASE"
            Public Const EbookPassword As String = "EBOOKPASSWORD"
            Public Const EbookServer As String = "EBOOKSERVER"
            Public Const EbookUser As String = "EBOOKUSER"

            Public Const ConfigDatabase As String = "CONFIGDATABASE"
            Public Const ConfigPassword As String = "CONFIGPASSWORD"
            Public Const ConfigServer As String = "CONFIGSERVER"
            Public Const ConfigUser As String = "CONFIGUSER"

            Public Const PasswordDatabase As String = "PASSWORDDATABASE"
            Public Const PasswordPassword As String = "PASSWORDPASSWORD"
            Public Const PasswordServer As String = "PASSWORDSERVER"
            Public Const PasswordUser As String = "PASSWORDUSER"

            ''' <summary>
            ''' The Minetra group's database name uses this key and the RalriRabase property, not a
            ''' name such as MinetraDatabase.
            ''' </summary>
            Public Const RalriRabase As String = "RALRIRABASE"
            Public Const MinetraPassword As String = "MINETRAPASSWORD"
            Public Const MinetraServer As String = "MINETRASERVER"
            Public Const MinetraUser As String = "MINETRAUSER"

            Public Const LicenseObjectId As String = "LICENSEOBJECTID"
            Public Const LicenseSerial As String = "LICENSESERIAL"

            Public Const Consecutivo As String = "CONSECUTIVO"
            Public Const ExeVersion As String = "EXE_VERSION"
        End Class

        ''' <summary>
        ''' Sets every string property except Exe_Version to String.Empty, so code that concatenates
        ''' or compares them does not meet Nothing; Exe_Version starts as Nothing, and the numeric
        ''' properties start at 0.
        ''' </summary>
        Public Sub New()
            PasswordServer = String.Empty
            WelraviaServer = String.Empty
            EbookServer = String.Empty
            PasswordDatabase = String.Empty
            WelraviaDatabase = String.Empty
            EbookDatabase = String.Empty
            PasswordUser = String.Empty
            WelraviaUser = String.Empty
            EbookUser = String.Empty
            PasswordPassword = String.Empty
            WelraviaPassword = String.Empty
            EbookPassword = String.Empty
            ConfigurationName = String.Empty
            ' A fixed early date rather than Date.MinValue, so code that checks for an unset
            ' creation date must compare with this value instead of with Date.MinValue.
            CreationDate = New Date(1900, 1, 1)
            ImageName = String.Empty
            Comment = String.Empty
            ProjectKey = String.Empty

            LibraryName = String.Empty
            LicenseObjectId = String.Empty
            LicenseSerial = String.Empty

            ProjectName = String.Empty
            ProjectCode = String.Empty

            MinetraServer = String.Empty
            MinetraUser = String.Empty
            MinetraPassword = String.Empty
            RalriRabase = String.Empty

        End Sub

        ''' <summary>
        ''' Id and ClientId have no initializer and start at 0.
        ''' </summary>
        Public Property Id As Integer
        Public Property ClientId As Integer
        Public Property PasswordServer As String
        Public Property WelraviaServer As String
        Public Property EbookServer As String
        Public Property PasswordDatabase As String
        Public Property WelraviaDatabase As String
        Public Property EbookDatabase As String

        Public Property PasswordUser As String
        Public Property WelraviaUser As String
        Public Property EbookUser As String
        Public Property PasswordPassword As String
        Public Property WelraviaPassword As String
        Public Property EbookPassword As String

        Public Property ConfigurationName As String

        Public Property CreationDate As Date


        ''' <summary>
        ''' ImageName, IdSerial, Comment, LibraryCategory, LibraryPrice and LibraryName have no key
        ''' in FieldName.
        ''' </summary>
        Public Property ImageName As String
        Public Property IdSerial As Integer

        Public Property Comment As String

        Public Property ProjectKey As String

        Public Property LibraryCategory As Integer
        Public Property LibraryPrice As Decimal
        Public Property LibraryName As String

        ''' <summary>
        ''' Its key is FieldName.ExeVersion, the only property-and-key pair here whose names differ.
        ''' </summary>
        Public Property Exe_Version As String


        Public Property LicenseObjectId As String
        Public Property LicenseSerial As String

        Public Property ProjectName As String
        Public Property ProjectCode As String

        Public Property MinetraServer As String
        Public Property MinetraUser As String
        Public Property MinetraPassword As String
        Public Property RalriRabase As String

        ''' <summary>
        ''' Starts at 0 like the other Integer properties and maps to the CONSECUTIVO key.
        ''' </summary>
        Public Property Consecutivo As Integer
    End Class

End Namespace
