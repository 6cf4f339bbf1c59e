Option Strict On
Option Explicit On
Option Compare Binary
Imports System.Collections.Specialized
Namespace EntityObjects
''' <summary>
''' Clase para contener la informacion de envio de correos del programa.
''' </summary>
Public Class CLS_EmailSenderInfo
#Region "Variables"
    ''' <summary>
    ''' No field has an initializer, so strings and both collections start as Nothing, SmtpPort as 0
    ''' and every flag as False until set.
    ''' </summary>
    Private gv_SmtpServer As String
    Private gv_SmtpPort As Integer
    Private gv_SmtpLogin As String
    Private gv_SmtpPassword As String


    Private gv_ReceiverList As StringCollection
    Private gv_Sender As String
    Private gv_DisplayName As String

    Private gv_Subject As String
    Private gv_Body As String
    Private gv_HighPriority As Boolean
    Private gv_UseHtml As Boolean

    Private gv_AttachmentList As StringCollection
    Private gv_EnableSSL As Boolean
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Servidor de correos para el envio.
    ''' </summary>
    Public Property SmtpServer As String
        Get
            Return Me.gv_SmtpServer
        End Get
        Set(ByVal Value As String)
            ' Setters store values unchanged; no trimming, null checks or format validation happen
            ' in this class.
            Me.gv_SmtpServer = Value
        End Set
    End Property
    ''' <summary>
    ''' Puerto del servidor de correos.
    ''' </summary>
    Public Property SmtpPort As Integer
        Get
            Return Me.gv_SmtpPort
        End Get
        Set(ByVal Value As Integer)
            ' Any Integer is kept as given, including 0 or negative values; nothing here limits it
            ' to a port range.
            Me.gv_SmtpPort = Value
        End Set
    End Property
    ''' <summary>
    ''' Usurio para la autenticacion del servidor de correos.
    ''' </summary>
    Public Property SmtpLogin As String
        Get
            Return Me.gv_SmtpLogin
        End Get
        Set(ByVal Value As String)
            Me.gv_SmtpLogin = Value
        End Set
    End Property
    ''' <summary>
    ''' Contraseña del usuario para autentificarse en el servidor.
    ''' </summary>
    Public Property SmtpPassword As String
        Get
            Return Me.gv_SmtpPassword
        End Get
        Set(ByVal Value As String)
            Me.gv_SmtpPassword = Value
        End Set
    End Property


    ''' <summary>
    ''' Coleccion de cadenas de texto que contienen los destinatarios.
    ''' </summary>
    Public Property ReceiverList As StringCollection
        Get
            ' Returns Nothing until a list is assigned, so callers check before enumerating.
            Return Me.gv_ReceiverList
        End Get
        Set(ByVal Value As StringCollection)
            ' Only the reference is kept, so items a caller later adds to or removes from its
            ' collection are seen here too.
            Me.gv_ReceiverList = Value
        End Set
    End Property
    ''' <summary>
    ''' Cadena que contiene el emisor.
    ''' </summary>
    Public Property Sender As String
        Get
            Return Me.gv_Sender
        End Get
        Set(ByVal Value As String)
            Me.gv_Sender = Value
        End Set
    End Property
    ''' <summary>
    ''' Cadena que contiene el nombre a mostrar del emisor del mensaje.
    ''' </summary>
    Public Property DisplayName As String
        Get
            Return Me.gv_DisplayName
        End Get
        Set(ByVal Value As String)
            Me.gv_DisplayName = Value
        End Set
    End Property

    ''' <summary>
    ''' Asunto del mensaje.
    ''' </summary>
    Public Property Subject As String
        Get
            Return Me.gv_Subject
        End Get
        Set(ByVal Value As String)
            Me.gv_Subject = Value
        End Set
    End Property
    ''' <summary>
    ''' Mensaje completo sin incluir anexos
    ''' </summary>
    Public Property Body As String
        Get
            Return Me.gv_Body
        End Get
        Set(ByVal Value As String)
            Me.gv_Body = Value
        End Set
    End Property
    ''' <summary>
    ''' Indica si el mensaje de debe marcar como importante.
    ''' </summary>
    Public Property HighPriority As Boolean
        Get
            Return Me.gv_HighPriority
        End Get
        Set(ByVal Value As Boolean)
            Me.gv_HighPriority = Value
        End Set
    End Property
    ''' <summary>
    ''' Indica si el mensaje se va a enviar como HTML.
    ''' </summary>
    Public Property UseHtml As Boolean
        Get
            Return Me.gv_UseHtml
        End Get
        Set(ByVal Value As Boolean)
            Me.gv_UseHtml = Value
        End Set
    End Property

    ''' <summary>
    ''' Coleccion de las cadenas de texto con las direcciones del disco duro de los adjuntos.
    ''' </summary>
    ''' <remarks>Puede ser nulo.</remarks>
    Public Property AttachmentList As StringCollection
        Get
            ' Returns the assigned reference itself, or Nothing when none was assigned.
            Return Me.gv_AttachmentList
        End Get
        Set(ByVal Value As StringCollection)
            Me.gv_AttachmentList = Value
        End Set
    End Property

    ''' <summary>
    ''' Habilita la seguridad SSL.
    ''' </summary>
    Public Property EnableSSL As Boolean
        Get
            Return Me.gv_EnableSSL
        End Get
        Set(ByVal Value As Boolean)
            Me.gv_EnableSSL = Value
        End Set
    End Property
#End Region

End Class
End Namespace
