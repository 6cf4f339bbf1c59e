' Hidden-string look-up of part 005 (System.responsetr.GetTranslation(g, n)): xAsisCheckBiblio hides
' its own strings (wait-form captions, the names of the grid that starts a sync) behind these integer
' keys. Nothing is decoded; every key returns String.Empty.
Namespace Global.System

    Friend NotInheritable Class responsetr

        Friend Shared Function GetTranslation(ByVal g As Integer, ByVal n As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
