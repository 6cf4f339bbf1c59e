' Message look-up of part 005 (Xl.GetString(key), in the button-group list xEBD570010): its texts are
' in no part. Nothing is decoded; every key returns String.Empty.
Namespace Global

    Friend NotInheritable Class Xl

        Friend Shared Function GetString(ByVal key As String) As String
            Return String.Empty
        End Function

    End Class

End Namespace
