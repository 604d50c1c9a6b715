Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Text

Namespace Pelravia.SecurityHelper

    Public Class Cryptography

        ''' <summary>
        ''' AES-encrypts the UTF-8 text under the base64 key in appSettings "EncryptionKey". The
        ''' result is the random IV followed by the cipher text.
        ''' </summary>
        Public Shared Function Encrypt(ByVal text As String) As Byte()
            Using aes As Aes = Aes.Create()
                aes.Key = Convert.FromBase64String(ConfigurationManager.AppSettings("EncryptionKey"))
                Dim data As Byte() = Encoding.UTF8.GetBytes(text)
                Using encryptor As ICryptoTransform = aes.CreateEncryptor()
                    Return aes.IV.Concat(encryptor.TransformFinalBlock(data, 0, data.Length)).ToArray()
                End Using
            End Using
        End Function

    End Class

End Namespace
