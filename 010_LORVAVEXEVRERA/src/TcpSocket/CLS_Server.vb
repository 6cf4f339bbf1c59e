Imports System.Net.Sockets
Imports System.Net

Namespace TcpSocket
Public Class CLS_Server
    Private _serversocket As Socket
    Private syncContext As System.Threading.SynchronizationContext
    Public Sub New()
        syncContext = System.ComponentModel.AsyncOperationManager.SynchronizationContext
    End Sub

    Public Event SocketAccepted As EventHandler(Of SocketAcceptedEventHandler)
    Dim _Listening As Boolean
    Public ReadOnly Property Listening() As Boolean
        Get
            Return _Listening
        End Get
    End Property
    Dim _Port As Integer
    Public ReadOnly Property Port() As Integer
        Get
            Return _Port
        End Get
    End Property
    ''' <summary>
    ''' Calls while listening are ignored, so Port keeps the first value. If Bind fails, the
    ''' exception propagates and Listening stays False.
    ''' </summary>
    Public Sub Start(ByVal Port As Integer)
        If Not Listening Then
            _Port = Port
            _serversocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            _serversocket.Bind(New IPEndPoint(IPAddress.Any, Me.Port))
            _serversocket.Listen(0)
            _serversocket.BeginAccept(AddressOf AcceptCallback, Nothing)
            _Listening = True
        End If
    End Sub
    Public Sub [Stop]()
        If Listening Then
            If _serversocket IsNot Nothing Then
                ' Closing makes the pending EndAccept throw, which ends the accept loop in
                ' AcceptCallback.
                _serversocket.Close()
                _serversocket.Dispose()
            End If
            _Listening = False
        End If
    End Sub

    Private Sub AcceptCallback(ByVal ar As IAsyncResult)
        Try
            Dim AcceptedClient = _serversocket.EndAccept(ar)

            ' Subscribers get the raw accepted socket, posted to the thread that created the
            ' server.
            If SocketAcceptedEvent IsNot Nothing Then syncContext.Post(Sub() RaiseEvent SocketAccepted(Me, New SocketAcceptedEventHandler(AcceptedClient)), Me)

            ' Only one accept is pending at a time; an exception above skips this, so no further
            ' clients are accepted.
            _serversocket.BeginAccept(New AsyncCallback(AddressOf AcceptCallback), Nothing)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    Public Class SocketAcceptedEventHandler
        Inherits EventArgs

        Public Sub New(ClientSocket As Socket)
            AcceptedClient = ClientSocket
        End Sub
        Public Property AcceptedClient() As Socket
    End Class
End Class
End Namespace
