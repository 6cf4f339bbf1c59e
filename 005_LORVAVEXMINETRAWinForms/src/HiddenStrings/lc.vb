' Hidden-string look-up of part 005 (lc(m_Literal, n): the numbered literals of xEBC560013's messages).
' Their texts are in no part; nothing is decoded: every key returns String.Empty.
Namespace Global

    Friend Module LiteralLookup

        Friend Function lc(ByVal Literals As Object, ByVal Key As Integer) As String
            Return String.Empty
        End Function

    End Module

End Namespace
