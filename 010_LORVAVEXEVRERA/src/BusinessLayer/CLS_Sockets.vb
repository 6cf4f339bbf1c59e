Imports System.Net.Sockets

Namespace BusinessLayer
''' <summary>
''' Each call opens its own TCP connection, sends one ASCII message, reads the reply and closes the
''' connection.
''' </summary>
Public Class CLS_Sockets

    ''' <summary>
    ''' Returns only what the first read delivers, at most 257 bytes, because the buffer bounds are
    ''' 0 to 256. Any further reply bytes are left unread.
    ''' </summary>
    Public Shared Function SimpleMessage(ByVal server As String, ByVal Port As Integer, ByVal [Message] As String) As String
        Dim result As String = String.Empty
        Try
            Using client As New System.Net.Sockets.TcpClient(server, Port)

                ' ASCII encoding turns characters outside 0 to 127 into '?' before sending.
                Dim data As [Byte]() = System.Text.Encoding.ASCII.GetBytes([Message])
                Dim stream As NetworkStream = client.GetStream()
                ' Send the message to the connected TcpServer.
                stream.Write(data, 0, data.Length)

                Console.WriteLine("Sent: {0}", [Message])

                ' Receive the TcpServer.response.
                ' Buffer to store the response bytes.
                data = New [Byte](256) {}
                ' String to store the response ASCII representation.
                Dim responseData As [String] = [String].Empty

                ' Read the first batch of the TcpServer response bytes.
                Dim bytes As Int32 = stream.Read(data, 0, data.Length)
                ' If the server closes without replying, the read returns 0 bytes and the result
                ' is an empty string.
                responseData = System.Text.Encoding.ASCII.GetString(data, 0, bytes)
                Console.WriteLine("Received: {0}", responseData)
                ' Close everything.
                stream.Close()
                client.Close()
                result = responseData
            End Using
        Catch ex As ArgumentNullException

            ' This is reached when the server name is Nothing. A port outside the valid range
            ' raises ArgumentOutOfRangeException, which is not caught here.
            Throw New Exception("Error comunicación: el server o puerto están vacíos", ex)
        Catch ex As System.Net.Sockets.SocketException
            Console.WriteLine("Error comunicación al server: {0}", ex)
            ' Only the message text is carried over, so the inner exception and original stack are
            ' not attached.
            Throw New Exception(ex.Message)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' TimeOut is in milliseconds and bounds only the read, not the connect or the write. A value
    ''' of 0 means wait indefinitely. A read that times out raises IOException from the stream,
    ''' which passes through uncaught.
    ''' </summary>
    Public Shared Function SimpleMessage(ByVal server As String, ByVal Port As Integer, ByVal TimeOut As Integer, ByVal [Message] As String) As String
        Dim result As String = String.Empty

        Try
            Using client As New System.Net.Sockets.TcpClient(server, Port)

                Dim data As [Byte]() = System.Text.Encoding.ASCII.GetBytes([Message])
                Dim stream As NetworkStream = client.GetStream()
                ' Send the message to the connected TcpServer.
                stream.Write(data, 0, data.Length)

                Console.WriteLine("Sent: {0}", [Message])

                ' Receive the TcpServer.response.
                ' Buffer to store the response bytes.
                data = New [Byte](256) {}
                ' String to store the response ASCII representation.
                Dim responseData As [String] = [String].Empty

                'Dar un tiempo maximo de respuesta
                client.ReceiveTimeout = TimeOut
                ' Read the first batch of the TcpServer response bytes.
                Dim bytes As Int32 = stream.Read(data, 0, data.Length)
                responseData = System.Text.Encoding.ASCII.GetString(data, 0, bytes)
                Console.WriteLine("Received: {0}", responseData)
                ' Close everything.
                stream.Close()
                client.Close()
                result = responseData
            End Using
        Catch ex As ArgumentNullException

            Throw New Exception("Error comunicación: el server o puerto están vacíos", ex)
        Catch ex As System.Net.Sockets.SocketException
            Console.WriteLine("Error comunicación al server: {0}", ex)
            Throw New Exception(ex.Message)
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Keeps reading until a chunk's last byte equals 128. A marker that arrives inside a
    ''' chunk does not end the loop.
    ''' </summary>
    Public Shared Function MultipleMessage(ByVal server As String, ByVal Port As Integer, ByVal TimeOut As Integer, ByVal [Message] As String) As String
        Dim result As String = String.Empty

        Try
            Using client As New System.Net.Sockets.TcpClient(server, Port)

                Dim data As [Byte]() = System.Text.Encoding.ASCII.GetBytes([Message])
                Dim stream As NetworkStream = client.GetStream()
                ' Send the message to the connected TcpServer.
                stream.Write(data, 0, data.Length)

                Console.WriteLine("Sent: {0}", [Message])

                ' Receive the TcpServer.response.
                ' Buffer to store the response bytes.
                data = New [Byte](256) {}
                ' String to store the response ASCII representation.
                Dim responseData As [String] = [String].Empty

                '  Dar un tiempo maximo de respuesta
                client.ReceiveTimeout = TimeOut
                Dim addResponse As [String] = [String].Empty

                ' Read the TcpServer response bytes.
                Do
                    ' A read of 0 bytes means the server closed the connection, so the chunks
                    ' already received are kept.
                    Dim bytes As Int32 = stream.Read(data, 0, data.Length)
                    If bytes = 0 Then Exit Do
                    responseData = System.Text.Encoding.ASCII.GetString(data, 0, bytes)
                    ' Chunks are concatenated because one reply can span several reads. The
                    ' returned text includes the marker.
                    addResponse = addResponse & responseData
                    If data(bytes - 1) = 128 Then Exit Do
                Loop

                Console.WriteLine("Received: {0}", addResponse)
                ' Close everything.
                stream.Close()
                client.Close()
                result = addResponse
            End Using
        Catch ex As ArgumentNullException

            Throw New Exception("Error comunicación: el server o puerto están vacíos", ex)
        Catch ex As System.Net.Sockets.SocketException
            Console.WriteLine("Error comunicación al server: {0}", ex)
            Throw New Exception(ex.Message)
        End Try

        Return result
    End Function


End Class
End Namespace
