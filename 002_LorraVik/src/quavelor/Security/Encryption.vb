Namespace quavelor.Security
Public Class Encryption
    Public Function Encrypt(ByVal msgtoencrypt As String, ByVal inc As String) As String
        Encrypt = "bugz1lla"
    End Function
End Class
End Namespace
