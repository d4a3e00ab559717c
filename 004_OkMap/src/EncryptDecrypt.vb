Imports System.IO
Imports System.Security.Cryptography

Public Class EncryptDecrypt
    Public Shared Function EncryptString(ByVal sourceString As String, ByVal passPhrase As String) As String
        ' Plaintext goes in as UTF-8 and the cipher bytes come out as Base64 text. DecryptString
        ' reverses both steps in the opposite order.
        Return Convert.ToBase64String(EncryptBytes(System.Text.Encoding.UTF8.GetBytes(sourceString), passPhrase))
    End Function

    Public Shared Function EncryptBytes(ByVal sourceBytes As Byte(), ByVal passPhrase As String) As Byte()
        ' The passphrase becomes bytes through Encoding.Default, not UTF-8, so a non-ASCII
        ' passphrase gives the same key only where the default encoding matches.
        Using myAes = GetProvider(System.Text.Encoding.Default.GetBytes(passPhrase))
            Dim encryptor = myAes.CreateEncryptor()
            Dim SourceStream = New MemoryStream()
            Dim Target = New CryptoStream(SourceStream, encryptor, CryptoStreamMode.Write)
            Target.Write(sourceBytes, 0, sourceBytes.Length)
            ' FlushFinalBlock writes the last PKCS7-padded block. Reading SourceStream before it
            ' would lose the final block of output.
            Target.FlushFinalBlock()
            Return SourceStream.ToArray()
        End Using
    End Function

    Public Shared Function DecryptString(ByVal sourceString As String, ByVal passphrase As String) As String
        Dim RawBytes = DecryptBytes(Convert.FromBase64String(sourceString), passphrase)
        Return System.Text.Encoding.UTF8.GetString(RawBytes)
    End Function

    Public Shared Function DecryptBytes(ByVal RawBytes As Byte(), ByVal passphrase As String) As Byte()
        Using myAes = GetProvider(System.Text.Encoding.Default.GetBytes(passphrase))
            Dim decryptor = myAes.CreateDecryptor()
            Dim SourceStream = New MemoryStream(RawBytes, 0, RawBytes.Length)
            Dim Target = New CryptoStream(SourceStream, decryptor, CryptoStreamMode.Read)
            Dim decryptedData As MemoryStream = New MemoryStream
            ' A wrong passphrase usually shows up here as a CryptographicException when the
            ' padding of the final block fails to check.
            Target.CopyTo(decryptedData)
            Return decryptedData.ToArray()
        End Using
    End Function

    Private Shared Function GetProvider(ByVal key As Byte()) As AesCryptoServiceProvider
        Dim result = New AesCryptoServiceProvider()
        result.BlockSize = 128
        result.KeySize = 128
        result.Mode = CipherMode.CBC
        result.Padding = PaddingMode.PKCS7
        result.GenerateIV()
        ' Replaces the generated IV with a fixed 16-byte array. The output stores no IV, so
        ' decryption works only because both sides use this same value.
        result.IV = New Byte(15) {}
        Dim RealKey = GetKey(key, result)
        result.Key = RealKey
        Return result
    End Function

    Private Shared Function GetKey(ByVal suggestedKey As Byte(), ByVal p As SymmetricAlgorithm) As Byte()
        Dim RealKey = suggestedKey
        Dim ListItems = New List(Of Byte)()

        ' The smallest legal AES key is 128 bits, so i runs 0, 8, …, 120, taking 16 bytes
        ' cyclically from the passphrase. For example, the bytes of "abc" repeat a, b, c, a, …,
        ' and any bytes past the 16th are ignored.
        For i = 0 To p.LegalKeySizes(0).MinSize - 1 Step 8
            ListItems.Add(RealKey(CInt(i / 8) Mod RealKey.Length))
        Next

        Return ListItems.ToArray()
    End Function
End Class
