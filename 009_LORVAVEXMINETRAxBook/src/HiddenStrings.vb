' Hidden-string look-ups of this part: StringTable.a(n), StringTable.Lookup(n), StringTable.GetString(n) and the
' named StringTable tokens (Campo_*, Token*), called by the xBook class and BookEventHandlers, and ResourceStrings.GetString2() (the handler list
' that BookEventHandlers.GetAvailableHandlers reads). The strings behind these keys are hidden from the
' reader and not in the checkout: this class decodes nothing and returns String.Empty for every key.
Namespace Global

    Friend NotInheritable Class StringTable

        Private Sub New()
        End Sub

        Friend Shared Function a(ByVal key As Integer) As String
            Return String.Empty
        End Function

        Friend Shared Function Lookup(ByVal key As Integer) As String
            Return String.Empty
        End Function

        Friend Shared Function GetString(ByVal key As Integer) As String
            Return String.Empty
        End Function

        Friend Shared ReadOnly Property Campo_Key() As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property Campo_Caption() As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property Campo_Value() As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property Campo_Title() As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property TokenInicioEtiqueta() As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property TokenFinEtiqueta() As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property TokenInicioValor() As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property TokenFinValor() As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property TokenDobleComillaSimple() As String
            Get
                Return String.Empty
            End Get
        End Property

    End Class

    Friend NotInheritable Class ResourceStrings

        Private Sub New()
        End Sub

        Friend Shared Function GetString2() As String
            Return String.Empty
        End Function

    End Class

End Namespace
