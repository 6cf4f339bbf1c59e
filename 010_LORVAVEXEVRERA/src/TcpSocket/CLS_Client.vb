Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace TcpSocket
''' <summary>
''' TCP client that connects on a background thread and keeps retrying until Disconnect. Events are
''' posted to the synchronization context captured when the instance is built.
''' </summary>
Public Class CLS_Client
    'Sockets
    Private _socket As Socket

    'Events
    Public Event OnReceive As ClientReceive
    Public Event OnServerConnection As ServerConnection

    'Context for safe cross thread calls.
    Private ReadOnly _synchronizationContext As SynchronizationContext

    'Thread
    Private _connectThread As Thread
    Public ReadOnly Property Connecting() As Boolean
        Get
            Return _connecting
        End Get
    End Property
    Private _connecting As Boolean
    Private _disconnected As Boolean = True
    Private _connected As Boolean

    'Thread signal.
    Private _autoConnectResetEvent As ManualResetEvent = New ManualResetEvent(False)

    'Status
    Private _status As Integer
    Private _existingStatus As Integer = -1

    Public Sub New()
        ' Captured at construction, so an instance created on the UI thread raises its events on
        ' that thread.
        _synchronizationContext = AsyncOperationManager.SynchronizationContext
    End Sub


    ''' <summary>
    ''' ReconnectionTime is the pause in milliseconds after a failed attempt, and its absolute value
    ''' is used. With 0 the loop only waits 1 ms. Calls made while already connecting are ignored.
    ''' </summary>
    Public Sub Connect(ByVal HostName As String, ByVal Port As Integer, Optional ByVal ReconnectionTime As Integer = 0)
        If Not _connecting Then
            _socket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            _connectThread = New Thread(Sub() _connect(HostName, Port, ReconnectionTime))
            _connectThread.Start()
            _connecting = True
        End If
    End Sub

    Private Sub _connect(ByVal HostName As String, ByVal Port As Integer, ReconnectionTime As Integer)
        Dim state As BetterState = New BetterState With {.Sock = _socket}
        ' True means the socket needs no teardown before the next BeginConnect. The connect
        ' callback sets it to False on success, so a dropped link is shut down and disconnected
        ' for reuse before reconnecting.
        _connected = True

        While True
            Try
                If _connectThread.IsAlive Then
                    If Not _socket.Connected Then

                        If Not _connected Then
                            _socket.Shutdown(SocketShutdown.Both)
                            _socket.Disconnect(True)
                            _connected = True
                        End If

                        ' Reset before each attempt so WaitOne blocks until this attempt's
                        ' callback runs, whether it succeeds or fails.
                        _autoConnectResetEvent.Reset()
                        _socket.BeginConnect(HostName, Port, New AsyncCallback(AddressOf _connectCallback), state)
                        _autoConnectResetEvent.WaitOne()

                        If Not _socket.Connected Then
                            'La conexión ha sido rechazada
                            Thread.Sleep(Math.Abs(ReconnectionTime))
                        End If

                    End If
                Else
                    Exit While
                End If

            Catch ex As Exception
                Console.WriteLine(ex.Message)

            Finally
                ' Keeps the loop from spinning at full speed while the socket stays connected.
                Thread.Sleep(1)
            End Try
        End While
    End Sub

    Private Sub _connectCallback(ByVal callback As IAsyncResult)
        Try
            Dim state As BetterState = DirectCast(callback.AsyncState, BetterState)
            Dim server As Socket = state.Sock
            server.EndConnect(callback)
            ' A message cut off by a dropped connection is not continued on the new one.
            state.DataReceived.Clear()
            state.Decoder.Reset()

            server.BeginReceive(state.Buffer, 0, 1024, SocketFlags.None, AddressOf _receiveCallback, state)

            If Not OnServerConnectionEvent Is Nothing Then
                _synchronizationContext.Post(Sub() _setServerStatusProperty(True, p.a(155815281)), Me)
            End If

            _connected = False

        Catch ex As Exception
            ' Connection failures are only reported while a connection is still requested.
            If _connecting Then
                If Not OnServerConnectionEvent Is Nothing Then
                    _synchronizationContext.Post(Sub() _setServerStatusProperty(False, ex.Message), Me)
                End If
            End If

        Finally
            ' Always signalled, so the connect loop never stays blocked on a failed attempt.
            _autoConnectResetEvent.Set()
        End Try
    End Sub


    Public Sub Disconnect()
        If _connecting Then
            _connectThread.Abort()
            _socket.Close()
            _socket.Dispose()
            _disconnected = True
            ' Back to -1 so the status of the next connection is reported even if it equals the
            ' last one.
            _existingStatus = -1
            _connecting = False
        End If
    End Sub

    Private Sub _receiveCallback(ByVal callback As IAsyncResult)
        Try
            Dim state As BetterState = DirectCast(callback.AsyncState, BetterState)
            Dim server As Socket = state.Sock
            Dim sizeAvailable = server.EndReceive(callback)

            If sizeAvailable > 0 Then
                Dim chars(state.Decoder.GetCharCount(state.Buffer, 0, sizeAvailable)) As Char
                state.DataReceived.Append(chars, 0, state.Decoder.GetChars(state.Buffer, 0, sizeAvailable, chars, 0))
            End If

            ' Buffered text is split into messages only when no more bytes are pending. Empty
            ' parts are dropped, and each part is posted as its own event, except text after the
            ' last delimiter, which stays buffered.
            If server.Available <= 0 Then
                Dim received As String = state.DataReceived.ToString
                Dim parts() As String = received.Split(New String() {p.a(155815213)}, StringSplitOptions.RemoveEmptyEntries)
                Dim complete As Integer = If(parts.Length = 0 OrElse received.EndsWith(p.a(155815213), StringComparison.Ordinal), parts.Length, parts.Length - 1)
                For i As Integer = 0 To complete - 1
                    Dim receivedPart As String = parts(i)
                    If Not OnReceiveEvent Is Nothing Then
                        ' receivedPart is declared inside the loop, so each posted call captures
                        ' its own message.
                        _synchronizationContext.Post(Sub() RaiseEvent OnReceive(Me, receivedPart), Me)
                    End If
                Next
                state.DataReceived.Clear()
                If complete < parts.Length Then state.DataReceived.Append(parts(complete))
            End If

            server.BeginReceive(state.Buffer, 0, 1024, SocketFlags.None, AddressOf _receiveCallback, state)

        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    Public Sub Send(ByVal Message As String)
        ' Empty or whitespace-only messages, and sends while not connected, are dropped without
        ' notice. The text is trimmed and the delimiter used to split received data is appended.
        If _socket IsNot Nothing AndAlso _socket.Connected AndAlso Not String.IsNullOrWhiteSpace(Message) Then
            Dim mensaje As Byte() = Encoding.UTF8.GetBytes(String.Format(p.a(155753366), Message.Trim, p.a(155815213)))
            _socket.BeginSend(mensaje, 0, mensaje.Length, SocketFlags.None, AddressOf _sendCallback, _socket)
        End If
    End Sub

    Private Shared Sub _sendCallback(ByVal callback As IAsyncResult)
        Try
            Dim socket As Socket = TryCast(callback.AsyncState, Socket)
            Dim s As Integer = socket.EndSend(callback)

            Console.WriteLine(p.a(155815185), s)

        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try
    End Sub


    'Business Logic
    Private Sub _setServerStatusProperty(ByVal isConnected As Boolean, ByVal msg As String)
        _status = If(isConnected, 1, 0)
        ' Because _existingStatus starts at -1, the first status is always raised. After that the
        ' event fires only when the status changes.
        If (_status <> _existingStatus) Then
            _existingStatus = If(_status = 0, 0, 1)

            Dim args As ServerConnectionEventArgs = New ServerConnectionEventArgs
            args.IsConnected = isConnected
            args.Message = msg

            RaiseEvent OnServerConnection(Me, args)
        End If
    End Sub

    'Object definition
    Public Delegate Sub ClientReceive(ByVal sender As CLS_Client, ByVal ReceivedMessage As String)

    Public Delegate Sub ServerConnection(ByVal sender As CLS_Client, ByVal e As ServerConnectionEventArgs)

    Public Class ServerConnectionEventArgs : Inherits EventArgs
        Public Property IsConnected As Boolean
        Public Property Message As String
    End Class

    Private NotInheritable Class BetterState
        Public Sock As Socket = Nothing
        ''' <summary>
        ''' New Byte(1024) creates 1025 elements, and reads fill at most 1024 of them.
        ''' </summary>
        Public Buffer As Byte() = New Byte(1024) {}
        Public DataReceived As StringBuilder = New StringBuilder()
        Public Decoder As Decoder = Encoding.UTF8.GetDecoder()
    End Class
End Class
End Namespace
