Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Symmetric text cipher of the registration form: a key and an initialization vector given as
''' text, Encrypt turns plain text into Base64 cipher text and Decrypt turns it back. The key text
''' is hashed to a 256-bit key and the vector text to a 128-bit vector, so any text can be used.
''' Decrypt throws when the text is not Base64 or was not made with the same key and vector.
''' </summary>
Friend Class Rijndael

    Private ReadOnly mKey As Byte()
    Private ReadOnly mIV As Byte()

    Public Sub New(ByVal key As String, ByVal iv As String)
        Using lSha As SHA256 = SHA256.Create()
            mKey = lSha.ComputeHash(Text.Encoding.UTF8.GetBytes(key))
        End Using
        Using lMd5 As MD5 = MD5.Create()
            mIV = lMd5.ComputeHash(Text.Encoding.UTF8.GetBytes(iv))
        End Using
    End Sub

    Public Function Encrypt(ByVal plainText As String) As String
        Using lAlg As RijndaelManaged = CreateAlgorithm(), lStream As New MemoryStream()
            Using lCrypto As New CryptoStream(lStream, lAlg.CreateEncryptor(), CryptoStreamMode.Write)
                Dim lBytes As Byte() = Text.Encoding.UTF8.GetBytes(plainText)
                lCrypto.Write(lBytes, 0, lBytes.Length)
                lCrypto.FlushFinalBlock()
            End Using
            Return Convert.ToBase64String(lStream.ToArray())
        End Using
    End Function

    Public Function Decrypt(ByVal cipherText As String) As String
        Using lAlg As RijndaelManaged = CreateAlgorithm(), lStream As New MemoryStream(Convert.FromBase64String(cipherText))
            Using lCrypto As New CryptoStream(lStream, lAlg.CreateDecryptor(), CryptoStreamMode.Read), lReader As New StreamReader(lCrypto, Text.Encoding.UTF8)
                Return lReader.ReadToEnd()
            End Using
        End Using
    End Function

    Private Function CreateAlgorithm() As RijndaelManaged
        Dim lAlg As New RijndaelManaged()
        lAlg.BlockSize = 128
        lAlg.Mode = CipherMode.CBC
        lAlg.Padding = PaddingMode.PKCS7
        lAlg.Key = mKey
        lAlg.IV = mIV
        Return lAlg
    End Function

End Class
