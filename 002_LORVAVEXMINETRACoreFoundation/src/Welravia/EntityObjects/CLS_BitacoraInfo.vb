' Holds one log record as plain properties: the user, creation date, event type, message, station
' and other text fields. FieldName gives the field name each property maps to, and eType lists the
' kinds of event a record can have.
Namespace Welravia.EntityObjects
Public Class CLS_BitacoraInfo
#Region "Constantes"
    ''' <summary>
    ''' Several constants differ from their property names, so always map through these values; for
    ''' example, UserId maps to "UserBita".
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "Id"
        Public Const UserId As String = "UserBita"
        Public Const CreationDate As String = "FhaBita"
        Public Const LogType As String = "TipoBita"
        Public Const Message As String = "DescBita"
        Public Const Station As String = "NetBita"
        Public Const ModuBita As String = "ModuBita"
        Public Const FormBita As String = "FormBita"
        Public Const UsriniBita As String = "UsriniBita"
        Public Const ElmtBita As String = "ElmtBita"
        Public Const Version As String = "Version"
        Public Const UsrNameBita As String = "UsrNameBita"
    End Class

    ''' <summary>
    ''' Numbering starts at 1 and counts up, so Login is 1, Execute is 10 and AS_PROCE is 24.
    ''' </summary>
    Public Enum eType
        Login = 1
        Logout
        EnterMenuOption
        ExitMenuOption
        SystemConfiguration
        Process
        GeneralError
        FirmaDeDocumento
        ClickABoton
        Execute
        Backup
        Satellites
        Prilaza_Version
        Bitacora
        Form
        LicensingExpiration
        CREATE
        Abrir
        Acciones_de_Usuario
        View
        ModuleAccess
        DashboardReal
        EBOOKUA
        AS_PROCE
        ''' <summary>
        ''' These aliases share values with earlier members; for example, Ejecucion and
        ''' Proceso_Ejecutado are both 10, so a stored value cannot tell them apart.
        ''' </summary>
        USER_ACTION = Acciones_de_Usuario
        Proceso_Ejecutado = Execute
        EBOOKUA1 = EBOOKUA
        SATELLITE = Satellites
        Ejecucion = Execute
        eProcess = Process
        CONFIGURATION = SystemConfiguration
    End Enum
#End Region

#Region "Propiedades"
    Public Property Id() As Integer
    Public Property UserId() As Integer
    Public Property CreationDate() As DateTime
    ''' <summary>
    ''' This defaults to 0, which no eType member has, until it is set.
    ''' </summary>
    Public Property LogType() As eType
    Public Property Message() As String
    Public Property Station() As String
    Public Property ModuBita() As String
    Public Property FormBita() As String
    Public Property UsriniBita() As String
    Public Property ElmtBita() As Integer
    Public Property Version() As String
    Public Property UsrNameBita() As String
#End Region
End Class
End Namespace
