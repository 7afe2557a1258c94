Namespace quavelor.Security
Public Class Encryption
    Public Function Encrypt(ByVal msgtoencrypt As String, ByVal passphrase As String) As String
        ' AES with a key made from passphrase; the random IV is put in front of the cipher text.
        Dim aes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
        aes.Key = System.Security.Cryptography.SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(passphrase))
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(msgtoencrypt)
        Encrypt = Convert.ToBase64String(aes.IV.Concat(aes.CreateEncryptor().TransformFinalBlock(data, 0, data.Length)).ToArray())
    End Function
End Class
End Namespace
