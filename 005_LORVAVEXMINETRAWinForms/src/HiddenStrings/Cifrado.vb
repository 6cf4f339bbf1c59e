' Hidden-string look-up of part 005 (Cifrado.EncryptString("...")): the user form xPWC100012 hides its
' own strings (messages, column names, a file name) as enciphered literals that this call turns back
' into text. Nothing is decoded; every literal returns String.Empty.
Namespace Global

    Friend NotInheritable Class Cifrado

        Friend Shared Function EncryptString(ByVal s As String) As String
            Return String.Empty
        End Function

    End Class

End Namespace
