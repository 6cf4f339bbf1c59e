' Hidden-string look-up of this part (ResourceStrings.a(n)). The project's own strings behind these keys are
' not in the checkout: this stand-in returns String.Empty for every key and decodes nothing.
Friend NotInheritable Class ResourceStrings
    Public Shared Function a(ByVal key As Integer) As String
        Return String.Empty
    End Function
End Class
