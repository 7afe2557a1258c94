''' <summary>
''' Encrypts the passwords kept in the shop file (FTP password, order server password, private key
''' location) so they are not stored as plain text, and decrypts them on load. The work is done by
''' quavelor.Security; the key is the program's own.
''' </summary>
Module GoEncrypton
    Private Const PasswordKey As String = "LorraVik shop file passwords"

    Public Function EncryptPassword(ByVal _password As String) As String
        Return New quavelor.Security.Encryption().Encrypt(_password, PasswordKey)
    End Function

    ''' <summary>
    ''' Throws for text that EncryptPassword did not make; the callers then keep an empty password.
    ''' </summary>
    Public Function DecryptPassword(ByVal _encrypted As String) As String
        Return New quavelor.Security.Decryption().Decrypt(_encrypted, PasswordKey)
    End Function
End Module
