' Hidden-string look-up of part 006 (StringResources.a(n), GetString(n), GetValue(n) and three
' parameterless members): the code hides its own strings behind these keys. Nothing is decoded;
' every key returns String.Empty.
Namespace Global

    Friend NotInheritable Class StringResources

        Friend Shared Function a(ByVal n As Integer) As String
            Return String.Empty
        End Function

        Friend Shared Function GetString(ByVal n As Integer) As String
            Return String.Empty
        End Function

        Friend Shared Function GetValue(ByVal n As Integer) As String
            Return String.Empty
        End Function

        Friend Shared ReadOnly Property ICEyHCAdGiJLj As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property ICEyHCAdGeiKGB As String
            Get
                Return String.Empty
            End Get
        End Property

        Friend Shared ReadOnly Property ICEyHCAdGhCEy As String
            Get
                Return String.Empty
            End Get
        End Property

    End Class

End Namespace
