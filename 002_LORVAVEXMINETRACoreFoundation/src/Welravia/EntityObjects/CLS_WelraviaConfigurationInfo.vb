Namespace Welravia.EntityObjects
''' <summary>
''' Contiene la configuracion del sistema
''' </summary>
Public Class CLS_WelraviaConfigurationInfo
    ''' <summary>
    ''' Default file names for the letterhead image and the logo. The ImageName and LogoFileName
    ''' properties start empty and are not set to these names in this class.
    ''' </summary>
    Public Const DefaultImageName As String = "minetra.jpg"
    Public Const DefaultLogoName As String = "logoMinetra.png"

#Region "Constants"
    ''' <summary>
    ''' Nombres y campos de la tabla mapeada
    ''' </summary>
    Public Class FieldName
        ''' <summary>
        ''' Several columns feed a property with a different name: CompanyName feeds RazonSocial,
        ''' ImageBytes feeds Image, SmtpPassword feeds SmtpPass, AdminEmail feeds AdministratorEmail
        ''' and BackupDays feeds BackupNotificationDays. Theme has no column name here.
        ''' </summary>
        Public Const Id As String = "Id"
        Public Const ClientName As String = "Nombre"
        Public Const ClientAddress As String = "Direccion"
        Public Const CompanyName As String = "Empresa"
        Public Const ImageName As String = "NombreImg"
        ''' <summary>
        ''' The Image and LogoFileData properties are byte arrays with no initializer, so they stay
        ''' Nothing until assigned.
        ''' </summary>
        Public Const ImageBytes As String = "Imagen"

        ''' <summary>
        ''' SmtpServer has no initializer and stays Nothing until set, while SmtpLogin and SmtpPass
        ''' start empty. SmtpPort reads 0 until assigned.
        ''' </summary>
        Public Const SmtpServer As String = "SmtpServer"
        Public Const SmtpPort As String = "SmtpPort"
        Public Const SmtpLogin As String = "SmtpLogin"
        Public Const SmtpPassword As String = "SmtpPass"
        Public Const SmtpSSL As String = "SmtpSSL"
        Public Const AdminEmail As String = "AdminEmail"

        ''' <summary>
        ''' BackupDays feeds BackupNotificationDays. That is the number of days without a backup
        ''' before notices are sent, which only matters while BackupNotification is true.
        ''' </summary>
        Public Const BackupNotification As String = "RespAvisos"
        Public Const BackupDays As String = "RespDias"
        Public Const BackupDirectory As String = "RespDirect"
        ''' <summary>
        ''' The property side holds this column as a backupsFrecuency value.
        ''' </summary>
        Public Const BackupFrecuency As String = "BackupFrecuency"

        Public Const LogoFileName As String = "LogoFileName"
        Public Const LogoFileData As String = "LogoFileData"

        ''' <summary>
        ''' The proxy values go with the IsProxy flag. ProxyServer and ProxyDomain start as Nothing,
        ''' ProxyLogin and ProxyPass start empty, and ProxyPort reads 0 until set.
        ''' </summary>
        Public Const IsProxy As String = "IsProxy"
        Public Const ProxyServer As String = "ProxyServer"
        Public Const ProxyPort As String = "ProxyPort"
        Public Const ProxyDomain As String = "ProxyDomain"
        Public Const ProxyLogin As String = "ProxyLogin"
        Public Const ProxyPassword As String = "ProxyPass"

        ''' <summary>
        ''' OptionTypeId and LastProductionProjectId read 0 until assigned.
        ''' </summary>
        Public Const IsTraining As String = "IsTraining"
        Public Const LastProductionProjectId As String = "LastProductionProjectId"
        Public Const OptionTypeId As String = "OptionTypeId"
        Public Const UserName As String = "UserName"
        Public Const CultureFormat As String = "CultureFormat"
        Public Const Theme As String = "Theme"

        ''' <summary>
        ''' The matching BitacoraDays and BitacoraStorage properties start at -1 rather than 0. Any
        ''' code that reads them must allow for -1 as well as real values.
        ''' </summary>
        Public Const BitacoraDays As String = "BitacoraDays"
        Public Const BitacoraStorage As String = "BitacoraStorage"
    End Class
#End Region

#Region "Properties"
    ''' <summary>
    ''' Obtiene el id del tipo de opcion
    ''' </summary>
    Public Property OptionTypeId() As Integer

    ''' <summary>
    ''' Obtiene el id de la configuracion del sistema
    ''' </summary>
    Public Property Id() As Integer

    ''' <summary>
    ''' Obtiene el nombre del cliente
    ''' </summary>
    Public Property ClientName() As String = String.Empty

    ''' <summary>
    ''' Obtiene o establece la direccion del cliente
    ''' </summary>
    Public Property ClientAddress() As String = String.Empty

    ''' <summary>
    ''' Obtiene la razon social del cliente
    ''' </summary>
    Public Property RazonSocial() As String = String.Empty

    ''' <summary>
    ''' Obtiene o establece el nombre de la imagen que se va a utilizar como membrete
    ''' en los reportes
    ''' </summary>
    Public Property ImageName() As String = ""


    ''' <summary>
    ''' Obtiene o establece la imagen que se va a utilizar como fondo de membrete en
    ''' los reportes
    ''' </summary>
    Public Property Image() As Byte()

    ''' <summary>
    ''' Obtiene o establece el nombre del servidor de correo
    ''' </summary>
    Public Property SmtpServer() As String

    ''' <summary>
    ''' Obtiene o establece el puerto del servidor SMTP
    ''' </summary>
    Public Property SmtpPort() As Integer

    ''' <summary>
    ''' Obtiene o establece el nombre del usuario a utilizar para enviar correos
    ''' por este servidor
    ''' </summary>
    Public Property SmtpLogin() As String = String.Empty

    ''' <summary>
    ''' Obtiene o establece la contraseña de acceso
    ''' </summary>
    Public Property SmtpPass() As String = String.Empty

    ''' <summary>
    ''' Indica si el servidor usa SSL
    ''' </summary>
    Public Property SmtpSSL() As Boolean

    ''' <summary>
    ''' Obtiene o establece el correo electronico del administrador
    ''' </summary>
    Public Property AdministratorEmail() As String = String.Empty

    ''' <summary>
    ''' Indica si se deben mandar avisos de que no se ha creado un respaldo en la 
    ''' cantidad de dias especificada al administrador de MinetraFoundation y a los 
    ''' usuarios
    ''' </summary>
    Public Property BackupNotification() As Boolean

    ''' <summary>
    ''' Numero de dias de notificacion permitidos para avisar que no se ha realizado
    ''' un respaldo de la informacion
    ''' </summary>
    Public Property BackupNotificationDays() As Integer

    ''' <summary>
    ''' Obtiene o establece un directorio default para guardar los respaldos de las
    ''' bases de datos
    ''' </summary>
    Public Property BackupDirectory() As String = String.Empty

    ''' <summary>
    ''' Indica cada cuando se deben realizar respaldos
    ''' </summary>
    Public Enum backupsFrecuency
        ''' <summary>
        ''' Each member has an explicit number, so reordering the members keeps every number the
        ''' same. A new instance reads Nunca (0) until BackupFrecuency is set.
        ''' </summary>
        Nunca = 0
        Siempre = 1
        PorDia = 2
        ' The names the configuration wizard (005 xESC320010) gives the same values: its captions 0 daily automatic, 1 manual, 2 scheduled.
        DaliAuto = 0
        Manual = 1
        Schedule = 2
    End Enum

    ''' <summary>
    ''' Obtiene o establece un valor que indica cada cuando se deben realizar respaldos
    ''' </summary>
    Public Property BackupFrecuency() As backupsFrecuency

    ''' <summary>
    ''' Obtiene o establece el formato cultural que se debe utilizar al
    ''' momento de imprimir
    ''' </summary>
    Public Property CultureFormat() As System.String

    ''' <summary>
    ''' Nombre del logotipo utilizado
    ''' </summary>
    Public Property LogoFileName() As System.String = ""

    ''' <summary>
    ''' Datos del logotipo utilizado
    ''' </summary>
    Public Property LogoFileData() As Byte()

    ''' <summary>
    ''' Obtiene o establece un valor que indica si las peticiones salen via
    ''' un servidor proxy
    ''' </summary>
    Public Property IsProxy() As Boolean

    ''' <summary>
    ''' Obtiene o establece el nombre del servidor proxy
    ''' </summary>
    Public Property ProxyServer() As String

    ''' <summary>
    ''' Obtiene o establece el puerto del servidor proxy
    ''' </summary>
    Public Property ProxyPort() As Integer

    ''' <summary>
    ''' Obtiene o establece el dominio del servidor
    ''' </summary>
    Public Property ProxyDomain() As String

    ''' <summary>
    ''' Obtiene o establece el login de logeo del servidor proxy
    ''' </summary>
    Public Property ProxyLogin() As String = String.Empty

    ''' <summary>
    ''' Obtiene o establece la contraseña del servidor proxy
    ''' </summary>
    Public Property ProxyPass() As String = String.Empty

    ''' <summary>
    ''' Indica si el sistema se esta utilizando en un ambiente de entrenamiento
    ''' </summary>
    Public Property IsTraining() As Boolean

    ''' <summary>
    ''' Obtiene o establece el ultimo proyecto de produccion utilizado
    ''' </summary>
    Public Property LastProductionProjectId() As Integer

    ''' <summary>
    ''' Obtiene el tiempo de dias entre una limpieza y otra
    ''' </summary>
    Public Property BitacoraDays As Integer = -1

    ''' <summary>
    ''' Obtiene o establece el storageBitacora
    ''' </summary>
    Public Property BitacoraStorage As Integer = -1

    ''' <summary>
    ''' Indica el nombre del usuario que esta actualmente en el sistema
    ''' </summary>
    Public Property UserName() As String

    ''' <summary>
    ''' Obtiene o establece el tema a utilizar
    ''' </summary>
    Public Property Theme As String
#End Region
End Class
End Namespace
