' Hidden-string look-up of part 005 (StringDecoder.Decode(n)): the code hides its own strings
' behind these integer keys. Nothing is decoded; every key returns String.Empty.
Namespace Global

    Friend NotInheritable Class StringDecoder

        Friend Shared Function Decode(ByVal n As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
