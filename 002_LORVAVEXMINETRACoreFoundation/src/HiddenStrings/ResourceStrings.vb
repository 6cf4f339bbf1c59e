' Hidden-resource look-up ResourceStrings.GetStringX()/GetBytesX()/GetBitmapX(), called by the
' business layer (004: CLS_CuentaContableBAL, the BookDeAyudas catalogues, CLS_CicloDeFirmasBAL,
' CLS_CicloDocDevueltoBAL, CLS_FirmaDelDocumentoBAL, CLS_PasosFlujoDeTrabajoBAL, CLS_ClientConfiguration).
' The strings and files behind these getters are hidden from the reader; this class decodes nothing:
' every GetString* returns String.Empty, and every GetBytes*/GetBitmap* returns Nothing (no data).
Namespace Global

    Friend NotInheritable Class ResourceStrings

        Private Sub New()
        End Sub

        Friend Shared Function GetStringAa() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringBa() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringDa() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringG() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringGa() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringHa() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringI() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringIa() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringJ() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringK() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringN() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringO() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringPa() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringQ() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringS() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringT() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringU() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringV() As String
            Return String.Empty
        End Function

        Friend Shared Function GetStringW() As String
            Return String.Empty
        End Function

        Friend Shared Function GetBytesL() As Byte()
            Return Nothing
        End Function

        Friend Shared Function GetBytesN() As Byte()
            Return Nothing
        End Function

        Friend Shared Function GetBytesO() As Byte()
            Return Nothing
        End Function

        Friend Shared Function GetBytesQ() As Byte()
            Return Nothing
        End Function

        Friend Shared Function GetBytesS() As Byte()
            Return Nothing
        End Function

        Friend Shared Function GetBitmapD() As System.Drawing.Bitmap
            Return Nothing
        End Function

        Friend Shared Function GetBitmapE() As System.Drawing.Bitmap
            Return Nothing
        End Function

        Friend Shared Function GetBitmapF() As System.Drawing.Bitmap
            Return Nothing
        End Function

        Friend Shared Function GetBitmapG() As System.Drawing.Bitmap
            Return Nothing
        End Function

    End Class

End Namespace
