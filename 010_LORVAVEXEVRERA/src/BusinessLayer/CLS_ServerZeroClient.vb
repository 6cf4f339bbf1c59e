Namespace BusinessLayer
''' <summary>
''' ESTA ES LA DLL QUE CONTIENE LA CLAVE PARA REALIZAR DISTINTAS INTERACCIONES CON EL SERVIVIO_0 QUE MANEJA LAS PRINCIPALES OPERACIONES ENTRE SISTEMAS DISTRIBUIDOS
''' </summary>
Public Class CLS_ServerZeroClient

#Region "CLASSES"
#Region "INFO"
    ''' <summary>
    ''' Clase que determina la configuración 
    ''' </summary>
    Public Class ConnectionInfo
        Public Property Enabled As Boolean = False
        Public Property HostName As String = "localhost"
        Public Property Port As Integer = 3578
    End Class

    ''' <summary>
    ''' Clase que determina los datos del cliente
    ''' </summary>
    Public Class Client_Info
        Public Property Id As String
        Public Property [Module] As String
        Public Property Name As String
        Public Property Description As String
        Public Property [Alias] As String
        ''' <summary>
        ''' Defaults to True and is sent as part of the registration payload.
        ''' </summary>
        Public Property Monitorable As Boolean = True
    End Class
#End Region

#Region "STATUS"
    ''' <summary>
    ''' Enumerador que determina los posibles estatus
    ''' </summary>
    Public Enum eStatus
        ''' <summary>Cerrado</summary>
        DESCONECTADO = 0
        ''' <summary>Conectado para iniciar monitoreo</summary>
        CONECTADO = 1
        ''' <summary>Monitoreando</summary>
        MONITOREANDO = 3
        ''' <summary>Error de conexión</summary>
        ERROR_DE_CONEXION = 4
    End Enum

    Public Class MonitoringStatus
        Public Property IsMonitoring As Boolean
    End Class

    Public Class ConnectionStatus
        Public Property IsConnected As Boolean
        Public Property MessageResult As String
    End Class
#End Region

#Region "MESSAGES"
    ''' <summary>
    ''' Enumerador que determina los tipos de tipos de mensajes
    ''' </summary>
    Public Enum eMessageType
        ''' <summary>Petición</summary>
        REQUEST
        ''' <summary>Respuesta</summary>
        RESPONSE
        ''' <summary>Registrar aplicación</summary>
        REGISTER_APPLICATION
        ''' <summary>Estado del monitoreo</summary>
        MONITORING_STATUS
    End Enum

    ''' <summary>
    ''' Values follow declaration order starting at 0. Inserting or reordering names changes the
    ''' number each name maps to.
    ''' </summary>
    Public Enum eRequestType
        ''' <summary>
        ''' SOLICITA EL ESTADO DEL SERVICIO
        ''' </summary>
        ESTATUS
        ''' <summary>
        ''' SOLICITA INICIAR EL PROCESO
        ''' </summary>
        INICIAR_PROCESO
        ''' <summary>
        ''' SOLICITA DETENER EL PROCESO
        ''' </summary>
        DETENER_PROCESO
        ''' <summary>
        ''' SOLICITA DETERNER EL SERVIcIO
        ''' </summary>
        CERRARSE
        ''' <summary>
        ''' SOLICITA GUARDAR UN MENSAJE EN LA BITÁCORA
        ''' </summary>
        GUARDAR_EN_BITACORA
        ''' <summary>
        ''' SOLICITA PROCESAR UNA VARIABLE
        ''' </summary>
        PROCESAR_VARIABLE
    End Enum

    ''' <summary>
    ''' Clase que determinará a los objetos que se enviarán a través de la red
    ''' </summary>
    Public Class MessageType
        ''' <summary>Identificador del tipo de mensaje</summary>
        Public Property Type As eMessageType
        ''' <summary>No restringe el dato que se envíe</summary>
        Public Property Key As String
        ''' <summary>Contendrá el mensaje</summary>
        Public Property Data As String
    End Class

    ''' <summary>
    ''' Clase que implementa los objetos de los request que se enviará/recibirá a través de la red
    ''' </summary>
    Public Class Request
        Public Property Id As String
        Public Property ResquestType As eRequestType
        ''' <summary>Determinara la descripción del proceso</summary>
        Public Property Description As String
        ''' <summary>Datos adicional del mensaje</summary>
        Public Property Data As String
        ''' <summary>Determinará la FECHA de envío</summary>
        Public Property RequestDate As DateTime
            Get
                ' SpecifyKind changes only the Kind label, never the clock value. Whatever Kind is
                ' assigned, reads come back marked as UTC with the same digits.
                Return DateTime.SpecifyKind(_RequestDate, DateTimeKind.Utc)
            End Get
            Set(value As DateTime)
                _RequestDate = DateTime.SpecifyKind(value, DateTimeKind.Utc)
            End Set
        End Property
        Public Sub New()
            ' Each new Request gets its own GUID string as Id. Responses use it to refer back.
            Id = Guid.NewGuid.ToString
            ' Now is local time. SpecifyKind keeps the same clock digits and only labels them as
            ' UTC, so 14:00 local is stored as 14:00 UTC.
            _RequestDate = DateTime.SpecifyKind(Now, DateTimeKind.Utc)
        End Sub
        Dim _RequestDate As DateTime
    End Class

    ''' <summary>
    ''' Clase que implementa los objetos de los response que se enviará/recibirá a través de la red
    ''' </summary>
    Public Class Response
        Public Property Id As String
        Public Property RequestId As String
        ''' <summary>
        ''' Determina un valor positivo/negativo de respuesta
        ''' </summary>
        Public Property OK As Boolean
        ''' <summary>Valor que se manda como respuesta</summary>
        Public Property Description As String
        Public Property Data As String
        Public Property ResponseDate As DateTime
            Get
                Return DateTime.SpecifyKind(_ResponseDate, DateTimeKind.Utc)
            End Get
            Set(value As DateTime)
                _ResponseDate = DateTime.SpecifyKind(value, DateTimeKind.Utc)
            End Set
        End Property
        Public Sub New()
            Id = Guid.NewGuid.ToString
            _ResponseDate = DateTime.SpecifyKind(Now, DateTimeKind.Utc)
        End Sub
        ''' <summary>
        ''' Use this overload to reply, so RequestId carries the Id of the request being answered.
        ''' </summary>
        Public Sub New(RequestId As String)
            Id = Guid.NewGuid.ToString
            _ResponseDate = DateTime.SpecifyKind(Now, DateTimeKind.Utc)
            Me.RequestId = RequestId
        End Sub
        Dim _ResponseDate As DateTime
    End Class
#End Region

#End Region

#Region "EVENTS"
    Public Delegate Sub ServerConnectionHandler(e As ConnectionStatus)
    Public Delegate Sub ServerMonitoringHandler(e As MonitoringStatus)
    Public Delegate Sub ServerZeroRequestHandler(sender As CLS_ServerZeroClient, e As Request)
    Public Delegate Sub ServerZeroResponseHandler(sender As CLS_ServerZeroClient, e As Response)
    Public Delegate Sub StatusChangeHandler(Status As eStatus)

    Public Event OnResquest As ServerZeroRequestHandler
    Public Event OnResponse As ServerZeroResponseHandler
    Public Event OnServerZeroConnection As ServerConnectionHandler
    Public Event OnMonitoring As ServerMonitoringHandler
    Public Event OnStatusChange As StatusChangeHandler
#End Region

#Region "VARIABLES"
    Private Client As New TcpSocket.CLS_Client
    Private ClienteInfo As Client_Info

    ''' <summary>
    ''' Field initializers run once, so this holds the value Client.Connecting had when this object
    ''' was built. Nothing in this class assigns it afterwards, and the Connecting property reads
    ''' Client.Connecting directly instead.
    ''' </summary>
    Private _Connecting As Boolean = Client.Connecting
#End Region

#Region "PROPERTIES"
    Public ReadOnly Property ClientInfo As Client_Info
        Get
            Return ClienteInfo
        End Get
    End Property

    Public ReadOnly Property Connecting As Boolean
        Get
            Return Client.Connecting
        End Get
    End Property
#End Region

#Region "METHODS"
    ''' <summary>
    ''' Contsrucot que inicializa las propiedades del cliente
    ''' </summary>
    ''' <param name="ClientInfo">Propiedades del cliente</param>
    Public Sub New(ClientInfo As Client_Info)
        ' Id, Module and Name are required, and null and empty strings both throw. Description and
        ' Alias may be empty.
        If ClientInfo Is Nothing Then
            Throw New Exception("El objeto 'ClientInfo' no puede ser nulo")
        End If

        If String.IsNullOrEmpty(ClientInfo.Id) Then
            Throw New Exception("Identificador de cliente no puede ser vacío")
        End If

        If String.IsNullOrEmpty(ClientInfo.Module) Then
            Throw New Exception("Módulo de cliente no puede ser vacío")
        End If
        If String.IsNullOrEmpty(ClientInfo.Name) Then
            Throw New Exception("Nombre de cliente no puede ser vacío")
        End If

        ' This stores a reference to the caller's object, not a copy. Later edits to its fields
        ' change the registration payload sent on the next connection.
        ClienteInfo = ClientInfo
        ' Handlers are attached only here, so events exist only for instances built through this
        ' constructor.
        AddHandler Client.OnServerConnection, AddressOf ClientConnectionHandler
        AddHandler Client.OnReceive, AddressOf ReceiveHandler
    End Sub

    ''' <summary>
    ''' Connect la conexión al servidor
    ''' </summary>
    ''' <param name="HostName">Nombre o dirección IP del servidor</param>
    ''' <param name="Port">Puerto de conexión</param>
    Public Sub Connect(HostName As String, Port As Integer, Optional ReconnectionTime As Integer = 1000)
        ' DESCONECTADO is raised before the attempt starts. Later status comes from
        ' ClientConnectionHandler.
        ChangeStatus(eStatus.DESCONECTADO)
        If Client Is Nothing Then Exit Sub
        Client.Connect(HostName, Port, ReconnectionTime)
    End Sub

    ''' <summary>
    ''' Desconecta la comunicación hacia el servidor
    ''' </summary>
    Public Sub Disconnect()
        If Client IsNot Nothing Then Client.Disconnect()
        ' Raised after Client.Disconnect returns, whatever that call reports.
        ChangeStatus(eStatus.DESCONECTADO)
    End Sub

    Public Sub SendRequest(request As Request)
        If request Is Nothing Then
            Throw New Exception("No se puede enviar Request vacío")
        End If
        ' The request is serialized into Data as a string, and the envelope is then serialized
        ' again. The wire text is JSON holding an escaped JSON string, and the receiver must
        ' decode it twice.
        Dim _msg As MessageType = New MessageType With {
            .Type = eMessageType.REQUEST,
            .Data = CLS_Json.SerializeObject(request)
        }

        Dim _ResuqestMessage As String = CLS_Json.SerializeObject(_msg)

        Client.Send(_ResuqestMessage)
    End Sub

    Public Sub SendResponse(response As Response)
        If response Is Nothing Then
            Throw New Exception("No se puede enviar Response vacío")
        End If
        Dim _msg As MessageType = New MessageType With {
            .Type = eMessageType.RESPONSE,
            .Data = CLS_Json.SerializeObject(response)
        }

        Dim _SerializeMessage As String = CLS_Json.SerializeObject(_msg)

        Client.Send(_SerializeMessage)
    End Sub

#Region "PRIVATE METHODS"
    Private Sub ChangeStatus(Status As eStatus)
        RaiseEvent OnStatusChange(Status)
    End Sub

    Private Sub ClientConnectionHandler(sender As TcpSocket.CLS_Client, e As TcpSocket.CLS_Client.ServerConnectionEventArgs)
        Try
            If e.IsConnected Then
                ' The status changes to CONECTADO before registration is sent. This runs on every
                ' connection notification with IsConnected true, so the registration is repeated
                ' after each reconnect.
                ChangeStatus(eStatus.CONECTADO)

                Dim _msg As New MessageType
                _msg.Type = eMessageType.REGISTER_APPLICATION
                _msg.Data = CLS_Json.SerializeObject(Me.ClientInfo)

                Client.Send(CLS_Json.SerializeObject(_msg))
            Else
                ChangeStatus(eStatus.ERROR_DE_CONEXION)
            End If
            ' This is raised after the status change in both branches. If a status handler throws,
            ' the catch below skips this event.
            RaiseEvent OnServerZeroConnection(New ConnectionStatus With {
                .IsConnected = e.IsConnected,
                .MessageResult = e.Message
            })
        Catch ex As Exception
            Console.WriteLine($"Ocurrió un error al conectar/desconectar a servidor {ex.Message}")
        End Try
    End Sub

    Private Sub ReceiveHandler(sender As TcpSocket.CLS_Client, Message As String)
        Try
            Dim _messageResult As MessageType = Nothing
            ' If the text cannot be read as a MessageType, _messageResult stays Nothing. Reading
            ' .Type then throws, and the error is only written to the console. Exceptions thrown
            ' by event handlers end up in the same place.
            _messageResult = TryCast(CLS_Json.DeserializeObject(Message, GetType(MessageType)), MessageType)

            Dim _request As Request = Nothing
            Dim _response As Response = Nothing
            Dim _MonitoringStatus As MonitoringStatus = Nothing

            ' Only these three types are handled. REGISTER_APPLICATION and any unknown type are
            ' ignored without notice.
            Select Case _messageResult.Type
                Case eMessageType.REQUEST
                    _request = TryCast(CLS_Json.DeserializeObject(_messageResult.Data, GetType(Request)), Request)
                    If _request Is Nothing Then Exit Sub
                    RaiseEvent OnResquest(Me, _request)
                Case eMessageType.RESPONSE
                    _response = TryCast(CLS_Json.DeserializeObject(_messageResult.Data, GetType(Response)), Response)
                    If _response Is Nothing Then Exit Sub
                    RaiseEvent OnResponse(Me, _response)
                Case eMessageType.MONITORING_STATUS
                    _MonitoringStatus = TryCast(CLS_Json.DeserializeObject(_messageResult.Data, GetType(MonitoringStatus)), MonitoringStatus)
                    If _MonitoringStatus IsNot Nothing Then
                        ' A false flag moves the status back to CONECTADO, not to DESCONECTADO.
                        ChangeStatus(If(_MonitoringStatus.IsMonitoring, eStatus.MONITOREANDO, eStatus.CONECTADO))

                        RaiseEvent OnMonitoring(_MonitoringStatus)
                    End If
            End Select

        Catch ex As Exception
            Console.WriteLine($"Ocurrió un error al ejecutar petición {ex.Message}")
        End Try
    End Sub
#End Region
#End Region

End Class
End Namespace
