Namespace quavelor.Security
Public Class Decryption
    Public Function Decrypt(ByVal msgtodecrypt As String, ByVal inc As String) As String
        Decrypt = "Not Done"
    End Function
End Class
End Namespace
