Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Encrypts and decrypts strings with DES (the provider's default CBC mode and PKCS7 padding),
''' using a key from the first eight characters of a passphrase and a fixed initialization vector,
''' with ciphertext carried as Base64. Both methods overwrite the shared key field on each call.
''' </summary>
Public Class Encryption64

    Dim key() As Byte = {}
    Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

    Public Function Decrypt(ByVal stringToDecrypt As String, ByVal sEncryptionKey As String) As String

        Dim inputByteArray(stringToDecrypt.Length) As Byte

        Try

            ' DES needs exactly 8 key bytes, so a passphrase whose first eight characters do not
            ' encode to eight UTF-8 bytes fails here.
            key = System.Text.Encoding.UTF8.GetBytes(Left(sEncryptionKey, 8))

            Dim des As New DESCryptoServiceProvider()

            inputByteArray = Convert.FromBase64String(stringToDecrypt)

            Dim ms As MemoryStream = New MemoryStream()

            Dim cs As CryptoStream = New CryptoStream(ms, des.CreateDecryptor(key, IV), CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)

            cs.FlushFinalBlock()

            Dim utf8Encoding As Encoding = System.Text.Encoding.UTF8

            Return utf8Encoding.GetString(ms.ToArray())

        Catch ex As Exception

            ' Any failure, such as bad Base64 or a padding check that fails after a wrong key,
            ' yields this marker instead of an exception, while Encrypt rethrows.
            Return "?!?"

        End Try

    End Function

    Public Function Encrypt(ByVal stringToEncrypt As String, ByVal SEncryptionKey As String) As String

        Try

            key = System.Text.Encoding.UTF8.GetBytes(Left(SEncryptionKey, 8))

            Dim des As DESCryptoServiceProvider = New DESCryptoServiceProvider()

            Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(stringToEncrypt)

            Dim ms As MemoryStream = New MemoryStream()

            Dim cs As CryptoStream = New CryptoStream(ms, des.CreateEncryptor(key, IV), CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)

            cs.FlushFinalBlock()

            Return Convert.ToBase64String(ms.ToArray())

        Catch ex As Exception

            Throw

        End Try

    End Function

End Class
