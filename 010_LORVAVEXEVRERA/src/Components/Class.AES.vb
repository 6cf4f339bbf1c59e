Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Components
    <Obsolete("Esta clase se encuentra obsoleta")> Public Class CLS_AES
        ''' <summary>
        ''' Assigned as the IV in both Encrypt and Decrypt, so both methods must see the same value
        ''' for a round trip to succeed.
        ''' </summary>
        Private Shared key As Byte()
        ''' <summary>
        ''' Applied as the algorithm block size in Encrypt only; Decrypt keeps the default of
        ''' Aes.Create.
        ''' </summary>
        Private Shared blockSize As Integer
        ''' <summary>
        ''' Hashed from its UTF-16 bytes with MD5 into 16 bytes, which become the AES key in both
        ''' methods.
        ''' </summary>
        Private Shared passPhrase As String

        Public Shared Function Encrypt(TextToEncrypt As String) As String

            Try
                ' Encoding.Unicode is UTF-16, so each character yields two bytes; Decrypt decodes
                ' with the same encoding.
                Dim bytesToBeEncrypted As Byte() = System.Text.Encoding.Unicode.GetBytes(TextToEncrypt)
                Dim aesAlg As SymmetricAlgorithm = Aes.Create()
                Dim hash As HashAlgorithm = MD5.Create()

                aesAlg.BlockSize = blockSize
                aesAlg.Key = hash.ComputeHash(Encoding.Unicode.GetBytes(passPhrase))
                aesAlg.IV = key

                Using ms As New MemoryStream()
                    ' Closing the CryptoStream writes the final padded block into ms, so the array
                    ' is read only after this inner Using ends.
                    Using cs As New CryptoStream(ms, aesAlg.CreateEncryptor(), CryptoStreamMode.Write)
                        cs.Write(bytesToBeEncrypted, 0, bytesToBeEncrypted.Length)
                    End Using

                    Return Convert.ToBase64String(ms.ToArray())
                End Using

            Catch ex As Exception
                Throw New Exception(String.Format("Error de Encriptacion {0} ", ex.Message))
            End Try

        End Function

        Public Shared Function Decrypt(TextToDecrypt As String) As String
            Try
                Dim bytesToBeDecrypted As Byte() = Convert.FromBase64String(TextToDecrypt)
                Dim aesAlg As SymmetricAlgorithm = Aes.Create()
                Dim hash As HashAlgorithm = MD5.Create()

                aesAlg.Key = hash.ComputeHash(Encoding.Unicode.GetBytes(passPhrase))
                aesAlg.IV = key

                Using ms As New MemoryStream(bytesToBeDecrypted)
                    Using cs As New CryptoStream(ms, aesAlg.CreateDecryptor(), CryptoStreamMode.Read)
                        ' The buffer is sized to the ciphertext length, which padding makes at
                        ' least the plaintext length; unread trailing bytes stay zero.
                        Dim bytes As Byte() = New Byte(bytesToBeDecrypted.Length - 1) {}
                        cs.Read(bytes, 0, bytes.Length)
                        ' Removing Chr(0) strips that zero-filled tail, and also removes any NUL
                        ' characters that were in the original text.
                        Return Encoding.Unicode.GetString(bytes).Replace(Chr(0), String.Empty)
                    End Using
                End Using

            Catch ex As Exception
                Throw New Exception(String.Format("Error de Desencriptacion {0} ", ex.Message))
            End Try

        End Function

    End Class
End Namespace
