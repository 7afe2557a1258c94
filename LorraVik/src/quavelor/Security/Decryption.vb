Namespace quavelor.Security
Public Class Decryption
    Public Function Decrypt(ByVal msgtodecrypt As String, ByVal passphrase As String) As String
        ' Reverses Encryption.Encrypt: the first 16 bytes are the IV.
        Dim aes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
        ' Hashing the UTF-8 passphrase with SHA-256 gives a 32-byte key, so AES runs with a
        ' 256-bit key and needs the same passphrase that encrypted the text.
        aes.Key = System.Security.Cryptography.SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(passphrase))
        Dim data As Byte() = Convert.FromBase64String(msgtodecrypt)
        aes.IV = data.Take(16).ToArray()
        ' Only the bytes after the IV are decrypted. A wrong passphrase or altered text usually
        ' throws because the padding check fails, instead of returning wrong text.
        Decrypt = System.Text.Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(data, 16, data.Length - 16))
    End Function
End Class
End Namespace
