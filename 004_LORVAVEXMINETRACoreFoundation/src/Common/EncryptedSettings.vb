' Hidden-string look-up: stands for the credentials the product keeps hidden from a reader (the
' statistics service's user and password, the DbMinetra web service's user and password).
' It decodes nothing and returns String.Empty for every value.
Namespace EncryptedSettings

    Public Class ChunkBase
        Public Function GetHost() As String
            Return String.Empty
        End Function

        Public Function GetPort() As String
            Return String.Empty
        End Function
    End Class

    Public Class ProtectedCredentials
        Public Function GetFirstValue() As String
            Return String.Empty
        End Function

        Public Function GetSecondValue() As String
            Return String.Empty
        End Function
    End Class
End Namespace
