' Hidden-string look-up of part 007 (ResourceStrings.GetString(n)): the code hides its own strings
' behind these integer keys. Nothing is decoded; every key returns String.Empty.
Namespace Global

    Friend NotInheritable Class ResourceStrings

        Friend Shared Function GetString(ByVal n As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
