' Hidden-string look-up n.a(n), called by the eBook structure definitions (002: CLS_EBOOKSTRUCT).
' The strings behind these integer keys are hidden from the reader; this class decodes nothing and
' returns String.Empty for every key.
Namespace Global

    Friend NotInheritable Class n

        Private Sub New()
        End Sub

        ''' <summary>Hidden string n: always String.Empty.</summary>
        Friend Shared Function a(ByVal n As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
