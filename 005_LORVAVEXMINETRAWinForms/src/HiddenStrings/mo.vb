' Hidden-string look-up of part 005 (mo.a(n)): the code hides its own strings behind these
' integer keys. Nothing is decoded; every key returns String.Empty.
Namespace Global

    Friend NotInheritable Class mo

        Friend Shared Function a(ByVal n As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
