Imports System.Security.Cryptography

Namespace Utility

    ''' <summary>
    ''' 文字列の暗号化（AES、キー文字列の SHA-256 を鍵にし、IV を先頭に付けて Base64 にします）
    ''' </summary>
    Public NotInheritable Class Encrypt

        ''' <summary>
        ''' Ini uses this key text both to write and to read the hidden license file, so that file
        ''' can be read back only with this same text.
        ''' </summary>
        Public Const NormalKey As String = "TelreLin.Utility.Encrypt.NormalKey"

        ''' <summary>
        ''' 暗号化します
        ''' </summary>
        Public Shared Function Encrypt(ByVal text As String, ByVal key As String) As String
            Using cipher As Aes = Aes.Create()
                ' The 32-byte SHA-256 hash of the key text becomes an AES-256 key, whatever the
                ' length of the text.
                cipher.Key = deriveKey(key)
                ' A new random IV is made on every call, so encrypting the same text twice gives
                ' different output.
                cipher.GenerateIV()
                Using enc As ICryptoTransform = cipher.CreateEncryptor()
                    Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
                    ' The output is the 16-byte IV followed by the ciphertext, in Base64; for
                    ' example, a 5-byte text pads to one 16-byte block, so 32 bytes become 44
                    ' characters.
                    Return Convert.ToBase64String(cipher.IV.Concat(enc.TransformFinalBlock(data, 0, data.Length)).ToArray())
                End Using
            End Using
        End Function

        ''' <summary>
        ''' 復号します。復号できないときは空文字を返します
        ''' </summary>
        Public Shared Function Decrypt(ByVal text As String, ByVal key As String) As String
            Try
                Dim data As Byte() = Convert.FromBase64String(text)
                Using cipher As Aes = Aes.Create()
                    cipher.Key = deriveKey(key)
                    ' This takes back the IV that Encrypt put in front; the remaining bytes are
                    ' the ciphertext.
                    cipher.IV = data.Take(16).ToArray()
                    Using dec As ICryptoTransform = cipher.CreateDecryptor()
                        Return System.Text.Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 16, data.Length - 16))
                    End Using
                End Using
            Catch ex As Exception
                ' Bad Base64, data shorter than 16 bytes or a padding error all return an empty
                ' string here instead of throwing.
                Return ""
            End Try
        End Function

        Private Shared Function deriveKey(ByVal key As String) As Byte()
            Using sha As SHA256 = SHA256.Create()
                Return sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(key))
            End Using
        End Function

    End Class

End Namespace
