' Hidden-string look-up p.a(n), called by the data layer (003: CLS_BookVirtual, Sucursal,
' CLS_eSchedulesConfig_DAL, CLS_EXEC02). The strings behind these integer keys are hidden from the
' reader; this class decodes nothing and returns String.Empty for every key.
Namespace Global

    Friend NotInheritable Class p

        Private Sub New()
        End Sub

        ''' <summary>Hidden string n: always String.Empty.</summary>
        Friend Shared Function a(ByVal n As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace
