
Namespace Components
    ''' <summary>
    ''' The pass phrase, vector and block size that CLS_AES uses and nothing sets. The product's own
    ''' values are not in the checkout, so these are this build's own: text encrypted by another
    ''' build does not decrypt here.
    ''' </summary>
    Partial Public Class CLS_AES
        Shared Sub New()
            passPhrase = "LORVAVEX.EVRERA.CLS_AES"
            blockSize = 128
            key = MD5.Create().ComputeHash(Encoding.Unicode.GetBytes(passPhrase & ".IV"))
        End Sub
    End Class
End Namespace
