Namespace Cryptography
    ''' <summary>
    ''' Encrypts licence text with a caller's key.
    ''' </summary>
    Public Class RegisterCrypto

        ''' <summary>
        ''' Encrypts Text with AES (CBC, PKCS7) under a key derived from Key (PBKDF2, random 16-byte
        ''' salt). Returns Base64 of salt, IV and cipher bytes. Salt and IV are new on every call,
        ''' so the same text never gives the same result twice.
        ''' </summary>
        Public Shared Function Encrypt(ByVal Text As String, ByVal Key As String) As String
            Dim bytSalt(15) As Byte
            Dim bytPlain As Byte() = Encoding.UTF8.GetBytes(Text)
            Dim bytCipher As Byte()

            Using objRandom As RandomNumberGenerator = RandomNumberGenerator.Create()
                objRandom.GetBytes(bytSalt)
            End Using

            Using objKey As New Rfc2898DeriveBytes(If(Key, ""), bytSalt, 1000)
                Using objAes As Aes = Aes.Create()
                    objAes.Key = objKey.GetBytes(32)
                    objAes.GenerateIV()
                    objAes.Mode = CipherMode.CBC
                    objAes.Padding = PaddingMode.PKCS7
                    Using objEncryptor As ICryptoTransform = objAes.CreateEncryptor()
                        bytCipher = objEncryptor.TransformFinalBlock(bytPlain, 0, bytPlain.Length)
                    End Using

                    Using objStream As New MemoryStream
                        objStream.Write(bytSalt, 0, bytSalt.Length)
                        objStream.Write(objAes.IV, 0, objAes.IV.Length)
                        objStream.Write(bytCipher, 0, bytCipher.Length)
                        Return Convert.ToBase64String(objStream.ToArray())
                    End Using
                End Using
            End Using
        End Function

    End Class
End Namespace
