' Hidden-string look-up of this part (TextLookup.LookupText: the program's system key, hidden as it is in the
' other programs' starts). The project's own string is not in the checkout: this stand-in returns String.Empty
' and decodes nothing.
Namespace Global
    Friend NotInheritable Class TextLookup
        Public Shared ReadOnly Property LookupText As String
            Get
                Return String.Empty
            End Get
        End Property
    End Class
End Namespace
