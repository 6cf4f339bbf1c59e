
Namespace BusinessLayer
    ''' <summary>
    ''' Encryption used for passwords, connection data and configuration files; it hands on to
    ''' Components.CLS_AES256. The product's own pass phrases are not in the checkout, so the
    ''' phrases below are this build's own: data encrypted by another build does not decrypt here.
    ''' Encrypt is deterministic (fixed key and vector), because encrypted values are also used as
    ''' look-up keys. An empty text stays empty.
    ''' </summary>
    Public NotInheritable Class CLS_Encryption

        Private Const ValueKey As String = "LORVAVEX.EVRERA.Values"
        Private Const ValueVector As String = "LORVAVEX.EVRERA.Vector"
        Private Const AesKey As String = "LORVAVEX.EVRERA.AES256"
        Private Const AesVector As String = "LORVAVEX.EVRERA.AES256.Vector"

        ''' <summary>
        ''' Encrypts one value. Throws when the value cannot be encrypted.
        ''' </summary>
        Public Shared Function Encrypt(ByVal value As String) As String
            If String.IsNullOrEmpty(value) Then Return String.Empty
            Return CLS_AES256.Encrypt(value, ValueKey, ValueVector)
        End Function

        ''' <summary>
        ''' Decrypts a value made by Encrypt. Throws on anything else; callers catch it.
        ''' </summary>
        Public Shared Function Decrypt(ByVal value As String) As String
            If String.IsNullOrEmpty(value) Then Return String.Empty
            Return CLS_AES256.Decrypt(value, ValueKey, ValueVector)
        End Function

        Public Shared Function AES256_Encrypt(ByVal value As String) As String
            If String.IsNullOrEmpty(value) Then Return String.Empty
            Return CLS_AES256.Encrypt(value, AesKey, AesVector)
        End Function

        ''' <summary>
        ''' Decrypts a value made by AES256_Encrypt. The embedded defaults of CLS_Config99 and
        ''' CLS_Email are decrypted while their objects are built, so a value that does not decrypt
        ''' gives an empty string instead of an exception.
        ''' </summary>
        Public Shared Function AES256_Decrypt(ByVal value As String) As String
            If String.IsNullOrEmpty(value) Then Return String.Empty
            Try
                Return CLS_AES256.Decrypt(value, AesKey, AesVector)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function

    End Class
End Namespace
