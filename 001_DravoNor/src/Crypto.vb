Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
''' <summary>
''' Encrypts Unicode text with Triple DES into Base64 and decrypts it back. The constructor derives
''' the key and the IV by SHA-1 hashing a string and cutting or zero-padding the digest to the
''' provider's sizes. Two instances built from the same key string therefore read each other's
''' output. cripta and decripta both push bytes through a CryptoStream into a MemoryStream and must
''' use the same Unicode encoding.
''' </summary>
Module Crypto
    Public Class Simple3Des
        Private TripleDes As New TripleDESCryptoServiceProvider
        Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
            Dim sha1 As New SHA1CryptoServiceProvider

            ' Hash the key
            Dim keyBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(key)
            Dim hash() As Byte = sha1.ComputeHash(keyBytes)

            ' Truncate or pad the hash
            ReDim Preserve hash(length - 1)
            Return hash
        End Function

        Sub New(ByVal key As String)
            ' Initialize the crypto provider
            TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
            TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
        End Sub
        Function cripta(ByVal plaintext As String) As String
            Dim p() As Byte = System.Text.Encoding.Unicode.GetBytes(plaintext)
            Dim ms As New MemoryStream
            Dim encStream As New CryptoStream(ms, TripleDes.CreateEncryptor(), CryptoStreamMode.Write)
            encStream.Write(p, 0, p.Length)
            ' FlushFinalBlock writes the padded last block; without it a trailing partial block
            ' never reaches ms.
            encStream.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray)
        End Function
        Function decripta(ByVal encryptedtext As String) As String
            Dim c() As Byte
            c = Convert.FromBase64String(encryptedtext)
            Dim ms As New MemoryStream
            Dim decStream As New CryptoStream(ms, TripleDes.CreateDecryptor(), CryptoStreamMode.Write)
            decStream.Write(c, 0, c.Length)
            decStream.FlushFinalBlock()
            Return System.Text.Encoding.Unicode.GetString(ms.ToArray)
        End Function
        Public NotInheritable Class Vuota
            Public Sub New()
            End Sub
        End Class
    End Class
End Module
