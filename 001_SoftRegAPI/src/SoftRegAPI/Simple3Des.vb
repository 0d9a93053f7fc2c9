Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace SoftRegAPI
Public Class Simple3Des
    Private TripleDes As New TripleDESCryptoServiceProvider
    ''' <summary>
    ''' Hashes Key as UTF-16 with SHA-1 (20 bytes) and resizes the result to Length. For 24, four
    ''' zero bytes are appended; for 8, only the first 8 bytes remain.
    ''' </summary>
    Private Function TruncateHash(ByVal Key As String, ByVal Length As Integer) As Byte()
        Dim HashProvide As New SHA1CryptoServiceProvider
        Dim HashBuffe As Byte() = UnicodeEncoding.Unicode.GetBytes(Key)
        Dim HashKey As Byte() = HashProvide.ComputeHash(HashBuffe)
        ReDim Preserve HashKey(0 To Length - 1)
        Return HashKey
    End Function
    Sub New(ByVal key As String)
        ' KeySize defaults to 192 bits, so Length is 24. The same key string always gives the same
        ' key, so separate instances can decrypt each other's output.
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        ' The IV comes from the same hash with empty input, so it does not vary with the key
        ' string.
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub
    ''' <summary>
    ''' Plaintext is encoded as UTF-16, encrypted in the provider's default CBC mode with padding,
    ''' and returned as Base64. FlushFinalBlock writes the padded last block before the buffer is
    ''' read.
    ''' </summary>
    Public Function EncryptData(ByVal plaintext As String) As String
        Dim PlainByte As Byte() = UnicodeEncoding.Unicode.GetBytes(plaintext)
        Dim Stream As New MemoryStream
        Dim CrypStream As New CryptoStream(Stream, TripleDes.CreateEncryptor, CryptoStreamMode.Write)
        CrypStream.Write(PlainByte, 0, PlainByte.Length)
        CrypStream.FlushFinalBlock()
        Return Convert.ToBase64String(Stream.ToArray)
    End Function
    ''' <summary>
    ''' Reverses EncryptData. No exception is caught here, so bad Base64 or a wrong key can make
    ''' FromBase64String or FlushFinalBlock throw.
    ''' </summary>
    Public Function DecryptData(ByVal encryptedtext As String) As String
        Dim EncryptedByte As Byte() = Convert.FromBase64String(encryptedtext)
        Dim Stream As New MemoryStream
        Dim CrypStream As New CryptoStream(Stream, TripleDes.CreateDecryptor, CryptoStreamMode.Write)
        CrypStream.Write(EncryptedByte, 0, EncryptedByte.Length)
        CrypStream.FlushFinalBlock()
        Return UnicodeEncoding.Unicode.GetString(Stream.ToArray)
    End Function

End Class
End Namespace
