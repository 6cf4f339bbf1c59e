' Hidden-string look-up ResourceStrings2.Lookup(n), called by the business layer (004) and its
' report classes. The strings behind these integer keys are hidden from the reader; this class
' decodes nothing and returns String.Empty for every key.
Namespace Global

    Friend NotInheritable Class ResourceStrings2

        Private Sub New()
        End Sub

        ''' <summary>Hidden string n: always String.Empty.</summary>
        Friend Shared Function Lookup(ByVal n As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
