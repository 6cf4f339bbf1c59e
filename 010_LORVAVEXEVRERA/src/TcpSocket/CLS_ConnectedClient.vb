Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.ComponentModel

Namespace TcpSocket
Public Class CLS_ConnectedClient
#Region "StateObject"
    Public Class StateObject
        '' Client socket.  
        Public workSocket As Socket = Nothing
        ' Size of receive buffer.  
        Public Const BufferSize As Integer = 1024
        ' Receive buffer.  
        Public buffer(BufferSize) As Byte
        ' Received data string.  
        Public MessageBuilder As New StringBuilder()
        ' Keeps partial UTF-8 sequences between reads.
        Public Decoder As Decoder = Encoding.UTF8.GetDecoder()
    End Class
#End Region
    Public Delegate Sub ClientDisconnectHandler(sender As CLS_ConnectedClient)
    Public Delegate Sub ClientReceiveHandler(sender As CLS_ConnectedClient, ReceivedMessage As String)
    Public Event OnReceive As ClientReceiveHandler
    Public Event OnDisconnected As ClientDisconnectHandler
    Private syncContext As System.Threading.SynchronizationContext
    Private _clientsocket As Socket
    Public Sub New(AcceptedClient As Socket)
        _clientsocket = AcceptedClient
        _SocketId = Guid.NewGuid().ToString
        m_EndPoint = CType(ClientSocket.RemoteEndPoint, IPEndPoint)
        ' Events are posted to the thread that created this client; with no context there,
        ' handlers run on the thread pool.
        syncContext = AsyncOperationManager.SynchronizationContext
        Dim state = New StateObject With {.workSocket = ClientSocket}
        Try
            ' The receive loop starts here; if it cannot start, the socket is closed without
            ' raising OnDisconnected.
            Me.ClientSocket.BeginReceive(state.buffer, 0, StateObject.BufferSize, 0, New AsyncCallback(AddressOf ReadCallback), state)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Me.Close()
        End Try
    End Sub
    Public ReadOnly Property ClientSocket() As Socket
        Get
            Return _clientsocket
        End Get
    End Property
    Dim _SocketId As String
    Public ReadOnly Property SocketId() As String
        Get
            Return _SocketId
        End Get
    End Property

    Public m_EndPoint As IPEndPoint
    Public ReadOnly Property EndPoint() As IPEndPoint
        Get
            Return m_EndPoint
        End Get
    End Property
    Dim _Id As String
    Public Property Id() As String
        Get
            Return _Id
        End Get
        Set(ByVal value As String)
            _Id = value
        End Set
    End Property
    Dim _module As String
    Public Property [Module]() As String
        Get
            Return _module
        End Get
        Set(value As String)
            _module = value
        End Set
    End Property
    Dim _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Dim _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    Dim _Alias As String
    Public Property [Alias]() As String
        Get
            Return _Alias
        End Get
        Set(ByVal value As String)
            _Alias = value
        End Set
    End Property

    Private Sub ReadCallback(ByVal ar As IAsyncResult)
        Try
            Dim state = DirectCast(ar.AsyncState, StateObject)
            Dim handler = state.workSocket
            Dim read As Integer = handler.EndReceive(ar)
            ' A readable socket with no bytes available means the peer closed; the throw routes to
            ' the disconnect handling below.
            If read > 0 Then
                Dim chars(state.Decoder.GetCharCount(state.buffer, 0, read)) As Char
                Dim charCount = state.Decoder.GetChars(state.buffer, 0, read, chars, 0)
                state.MessageBuilder.Append(chars, 0, charCount)
            ElseIf Not IsConnected(handler) Then
                Throw New Exception("Cliente desconectado")
            End If

            ' Messages are split only once no more bytes are waiting. Every non-empty piece is
            ' raised, except text after the last separator, which stays in the builder.
            If handler.Available <= 0 Then
                Dim received = state.MessageBuilder.ToString
                Dim ss = received.Split(New String() {ClientSeparator}, System.StringSplitOptions.RemoveEmptyEntries)
                Dim complete = If(ss.Length = 0 OrElse received.EndsWith(ClientSeparator, StringComparison.Ordinal), ss.Length, ss.Length - 1)
                For Each item In ss.Take(complete)
                    ' With no handler attached the message is lost, since the builder is cleared
                    ' anyway.
                    If OnReceiveEvent IsNot Nothing Then syncContext.Post(Sub() RaiseEvent OnReceive(Me, item), Me)
                Next
                state.MessageBuilder.Clear()
                If complete < ss.Length Then state.MessageBuilder.Append(ss(complete))
            End If
            ' Re-armed only after this read is handled, so only one receive uses the shared buffer
            ' at a time.
            handler.BeginReceive(state.buffer, 0, StateObject.BufferSize, 0, New AsyncCallback(AddressOf ReadCallback), state)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Me.Close()
            ' The socket is already closed when handlers see this event.
            If OnDisconnectedEvent IsNot Nothing Then syncContext.Post(Sub() RaiseEvent OnDisconnected(Me), Me)
        End Try
    End Sub
    Private Function IsConnected(ByVal socket As Socket) As Boolean
        Try
            Return Not ((socket.Poll(1, SelectMode.SelectRead) AndAlso (socket.Available = 0)))
        Catch e As SocketException
            Return False
        End Try
    End Function

    Public Sub Close()
        Try
            ClientSocket.Close()
            ClientSocket.Dispose()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Null or whitespace-only messages, and sends on an unconnected socket, are dropped silently;
    ''' the text is trimmed and the separator appended.
    ''' </summary>
    Public Sub Send(ByVal Message As String)
        If ClientSocket IsNot Nothing AndAlso ClientSocket.Connected AndAlso Not String.IsNullOrWhiteSpace(Message) Then

            Dim byteData As Byte() = Encoding.UTF8.GetBytes(String.Format("{0}{1}", Message.Trim(), ClientSeparator))

            ClientSocket.BeginSend(byteData, 0, byteData.Length, 0, New AsyncCallback(AddressOf SendCallback), ClientSocket)
        End If
    End Sub
    ''' <summary>
    ''' Shared because the socket travels in AsyncState; send failures are only logged.
    ''' </summary>
    Private Shared Sub SendCallback(ar As IAsyncResult)
        Try
            ' Retrieve the socket from the state object.  
            Dim handler As Socket = TryCast(ar.AsyncState, Socket)

            ' Complete sending the data to the remote device.  
            Dim bytesSent As Integer = handler.EndSend(ar)
            Console.WriteLine("Sent {0} bytes to client.", bytesSent)
        Catch e As Exception
            Console.WriteLine(e.ToString())
        End Try
    End Sub
End Class
End Namespace
