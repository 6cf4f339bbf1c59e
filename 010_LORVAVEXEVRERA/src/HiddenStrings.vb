' Hidden-string look-ups of this part (p.a(n), Cadena.a(n)). The project's own strings behind these
' keys are not in the checkout: this stand-in returns String.Empty for every key and decodes nothing.
Namespace Global

    Friend NotInheritable Class p
        Public Shared Function a(ByVal key As Integer) As String
            Return String.Empty
        End Function
    End Class

    Friend NotInheritable Class Cadena
        Public Shared Function a(ByVal key As Integer) As String
            Return String.Empty
        End Function
    End Class

End Namespace
