' Hidden-string look-up of part 005 (y.a(n), Global.y.a(n)): the code hides its own strings
' behind these integer keys. Nothing is decoded; every key returns String.Empty.
Namespace Global

    Friend NotInheritable Class y

        Friend Shared Function a(ByVal n As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
