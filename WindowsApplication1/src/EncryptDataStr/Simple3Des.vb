Option Compare Text

Imports System.Security.Cryptography

' 设置表中保存的厂商地址、FTP 登录等字符串的加密。
' 加密用 TripleDES(密钥由口令的 SHA1 得到)。这里不提供解密：DecryptData 不还原明文，
' 总是返回空字符串，读取设置的代码因此使用程序内置的地址。

Namespace EncryptDataStr
Public NotInheritable Class Simple3Des
    ''' <summary>
    ''' The provider's key and IV are set once in the constructor, and every EncryptData call reuses
    ''' them.
    ''' </summary>
    Private TripleDes As New TripleDESCryptoServiceProvider

    Public Sub New(ByVal key As String)
        If key Is Nothing Then key = ""
        ' The key size in bytes is KeySize \ 8, so the default 192-bit size gives 24 bytes. The IV
        ' is derived the same way from a fixed empty string, so it is identical for every key and
        ' every call.
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Dim sha1 As New SHA1CryptoServiceProvider
        Dim keyBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(key)
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)
        ' ReDim Preserve trims or zero-extends the 20-byte SHA1 hash. A 24-byte key keeps all 20
        ' bytes plus 4 zero bytes, and an 8-byte IV keeps the first 8.
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    ''' <summary>
    ''' 加密字符串，返回 Base64 文本
    ''' </summary>
    Public Function EncryptData(ByVal plaintext As String) As String
        ' Nothing is encrypted as an empty string. The text is converted to UTF-16 bytes and
        ' padded to the 8-byte block. For example, "ab" is 4 bytes, padded to 8, which gives 12
        ' Base64 characters.
        If plaintext Is Nothing Then plaintext = ""
        Dim plaintextBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(plaintext)
        Dim ms As New System.IO.MemoryStream
        Dim encStream As New CryptoStream(ms, TripleDes.CreateEncryptor(), CryptoStreamMode.Write)
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        ' FlushFinalBlock writes the padded last block. Without it, ms would be missing the tail
        ' of the ciphertext.
        encStream.FlushFinalBlock()
        Return Convert.ToBase64String(ms.ToArray)
    End Function

    ''' <summary>
    ''' 不提供解密：总是返回空字符串
    ''' </summary>
    Public Function DecryptData(ByVal encryptedtext As String) As String
        Return ""
    End Function
End Class
End Namespace
