Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Components
''' <summary>
''' Holds no state: callers pass the same key and iv strings to Encrypt and Decrypt, and since both
''' are hashed, a non-empty string of any length works.
''' </summary>
Public Class CLS_AES256

    Public Shared Function Encrypt(ByVal plain_text As String, ByVal key As String, ByVal iv As String) As String
        Try
            ' These ArgumentNullExceptions are caught below and rewrapped, so callers receive a
            ' plain Exception whose message carries this text.
            If plain_text Is Nothing OrElse plain_text.Length <= 0 Then
                Throw New ArgumentNullException("Por favor asigne un valor para encriptar.")
            End If
            If key Is Nothing OrElse key.Length <= 0 Then
                Throw New ArgumentNullException("Por favor asigne una contraseña para realizar el proceso de Encriptacion.")
            End If
            If iv Is Nothing OrElse iv.Length <= 0 Then
                Throw New ArgumentNullException("Por favor asigne un vector para realizar el proceso de Encriptacion.")
            End If
            Dim enc_text As String = [String].Empty
            Dim encrypted As Byte()
            Using aesAlg As Aes = Aes.Create()
                ' SHA-256 of the UTF-8 key gives 32 bytes, selecting AES-256; MD5 of the iv string
                ' gives the 16 bytes an AES IV needs.
                aesAlg.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(key))
                aesAlg.IV = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(iv))
                Dim encryptor As ICryptoTransform = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)
                Using msEncrypt As New MemoryStream()
                    Using csEncrypt As New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)
                        ' StreamWriter writes UTF-8 by default; disposing it flushes and closes
                        ' csEncrypt, which emits the final padded block before ToArray.
                        Using swEncrypt As New StreamWriter(csEncrypt)
                            swEncrypt.Write(plain_text)
                        End Using
                        ' MemoryStream.ToArray still returns the buffer after the stream chain has
                        ' been closed.
                        encrypted = msEncrypt.ToArray()
                    End Using
                End Using
            End Using
            ' Example: a 5-character ASCII text is 5 UTF-8 bytes, padded to one 16-byte block,
            ' which encodes to 24 Base64 characters.
            enc_text = Convert.ToBase64String(encrypted)
            Return enc_text
        Catch e As System.Exception
            Throw New System.Exception(String.Format("Error de Encriptacion {0} ", e.Message))
        End Try
    End Function

    Public Shared Function Decrypt(ByVal cipher_text As String, ByVal key As String, ByVal iv As String) As String
        Try
            If cipher_text Is Nothing OrElse cipher_text.Length <= 0 Then
                Throw New ArgumentNullException("Por favor asigne un valor para desencriptar.")
            End If
            If key Is Nothing OrElse key.Length <= 0 Then
                Throw New ArgumentNullException("Por favor asigne una contraseña para realizar el proceso de Desencriptacion.")
            End If
            If iv Is Nothing OrElse iv.Length <= 0 Then
                Throw New ArgumentNullException("Por favor asigne un vector para realizar el proceso de Desencriptacion.")
            End If
            Dim plaintext As String = Nothing
            Using aesAlg = Aes.Create()
                aesAlg.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(key))
                aesAlg.IV = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(iv))
                Dim decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)
                ' Malformed Base64 throws here, and a wrong key or iv usually fails at padding
                ' removal; both end in the catch.
                Using msDecrypt As New MemoryStream(Convert.FromBase64String(cipher_text))
                    Using csDecrypt As New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)
                        ' StreamReader decodes UTF-8 by default, matching the writer used in
                        ' Encrypt.
                        Using srDecrypt As New StreamReader(csDecrypt)
                            plaintext = srDecrypt.ReadToEnd()
                        End Using
                    End Using
                End Using
            End Using
            Return plaintext
        Catch e As System.Exception
            Throw New System.Exception(String.Format("Error de Desencriptacion {0} ", e.Message))
        End Try
    End Function

End Class
End Namespace
