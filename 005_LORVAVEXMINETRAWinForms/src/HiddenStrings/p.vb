' Hidden-string look-up of part 005 (p.Ea(): the captions of CTRL_ButtonConfig, xEBC750010 and
' xESC350010 are hidden behind this scrambled getter). Nothing is decoded; it returns String.Empty.
Namespace Global

    Friend NotInheritable Class p

        Friend Shared Function Ea() As String
            Return String.Empty
        End Function

    End Class

End Namespace
