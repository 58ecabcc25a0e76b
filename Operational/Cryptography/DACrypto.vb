Namespace Cryptography
    ''' <summary>
    ''' Text encryption used by the licence form. Decrypt reverses AES (CBC, PKCS7) text given as
    ''' Base64 of the 16-byte IV followed by the cipher bytes, with a key derived from this class's
    ''' pass phrase. The serial-key members belong to the vendor's licence scheme, which is not
    ''' part of this build: they throw, so no key can be made or accepted here.
    ''' </summary>
    Public Class DACrypto

#Region "Declaration"
        Private Const PASS_PHRASE As String = "Operational.Cryptography.DACrypto"
        Private Shared ReadOnly SALT As Byte() = Encoding.UTF8.GetBytes("DACrypto.Salt")
        Private Const ITERATIONS As Integer = 1000
        Private Const LICENCE_SCHEME_MISSING As String = "The serial-key scheme of the licence is not part of this build; no licence key can be made or checked."
#End Region

#Region "Functions"
        ''' <summary>
        ''' Decrypts Base64 text (IV then cipher bytes) back to the UTF-8 text. Text that was not
        ''' encrypted this way throws FormatException or CryptographicException.
        ''' </summary>
        Public Function Decrypt(ByVal Text As String) As String
            Dim bytData As Byte() = Convert.FromBase64String(Text)
            Dim bytIV(15) As Byte
            Array.Copy(bytData, 0, bytIV, 0, bytIV.Length)

            Using objKey As New Rfc2898DeriveBytes(PASS_PHRASE, SALT, ITERATIONS)
                Using objAes As Aes = Aes.Create()
                    objAes.Key = objKey.GetBytes(32)
                    objAes.IV = bytIV
                    objAes.Mode = CipherMode.CBC
                    objAes.Padding = PaddingMode.PKCS7
                    Using objDecryptor As ICryptoTransform = objAes.CreateDecryptor()
                        Dim bytPlain As Byte() = objDecryptor.TransformFinalBlock(bytData, bytIV.Length, bytData.Length - bytIV.Length)
                        Return Encoding.UTF8.GetString(bytPlain)
                    End Using
                End Using
            End Using
        End Function

        ''' <summary>
        ''' The signature part of a licence serial key. Not available in this build: throws
        ''' NotSupportedException, so the licence check refuses every key.
        ''' </summary>
        Public Function EncryptKey(ByVal Text As String) As String
            Throw New NotSupportedException(LICENCE_SCHEME_MISSING)
        End Function

        ''' <summary>
        ''' Turns a serial-key segment into the hex form of its licensed count. Not available in
        ''' this build: throws NotSupportedException.
        ''' </summary>
        Public Function EncryptCharToHex(ByVal Text As String) As String
            Throw New NotSupportedException(LICENCE_SCHEME_MISSING)
        End Function

        ''' <summary>
        ''' Builds the stored form of an accepted serial key. Not available in this build: throws
        ''' NotSupportedException.
        ''' </summary>
        Public Function KeyGenerate(ByVal Text As String) As String
            Throw New NotSupportedException(LICENCE_SCHEME_MISSING)
        End Function
#End Region

    End Class
End Namespace
