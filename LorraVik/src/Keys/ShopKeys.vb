' Hands out sequential shop keys stored in config\keys.xml under the startup folder: each call
' reads the stored key, returns it unchanged and writes its successor back, so the file holds the
' next key to issue.
Namespace Keys
Friend Class ShopKeys
    Private Shared shoppath As String = ""

    Friend Shared Function GetNextShopKey() As String
        GetNextShopKey = incrementKey("shop_key")
    End Function
    Private Shared Function incrementKey(ByVal _keyName As String) As String

        Dim retkey As String
        Dim shopkey As String
        Dim xdoc As New Xml.XmlDocument
        xdoc.Load(Application.StartupPath & "\config\keys.xml")

        retkey = xdoc.DocumentElement.SelectSingleNode(_keyName).InnerText
        ' Keys are four characters followed by a three-digit number, e.g. "SHAb041" gives "SHAb"
        ' here and 41 + 1 = 42 below, padded to "042".
        shopkey = retkey.Substring(0, 4) 'text part
        Dim nextNumber As Integer = Integer.Parse(retkey.Substring(4, 3)) + 1 ' convert number part to integer and increment to next shop key
        Dim numpart As String = nextNumber.ToString  ' convert back to string
        If numpart.Length = 1 Then ' pad with zeros based on the number of digits
            numpart = "00" & numpart
        ElseIf numpart.Length = 2 Then
            numpart = "0" & numpart
        End If
        ' An incremented number of 999 wraps to 001 and advances the fourth character; after "z"
        ' or "Z" that character becomes "a" and the third advances instead, e.g. "SHAb998" is
        ' stored as "SHAc001".
        If numpart = "999" Then
            numpart = "001"
            Dim ascii As New System.Text.ASCIIEncoding()
            Dim rebuild As String
            Dim Bytes As Byte() = ascii.GetBytes(shopkey.Substring(2, 2).ToCharArray())
            Dim intOne As Integer
            Dim intTwo As Integer
            intOne = Integer.Parse(Bytes(0).ToString)
            intTwo = Integer.Parse(Bytes(1).ToString)

            If intTwo = 122 OrElse intTwo = 90 Then
                intTwo = 97
                intOne = intOne + 1
            Else
                intTwo = intTwo + 1
            End If
            Bytes(0) = CByte(intOne)
            Bytes(1) = CByte(intTwo)
            Dim Chars() As Char = ascii.GetChars(Bytes)
            shopkey = retkey.Substring(0, 2) & Chars(0).ToString & Chars(1).ToString
        End If
        xdoc.DocumentElement.SelectSingleNode(_keyName).InnerText = shopkey & numpart
        xdoc.Save(Application.StartupPath & "\config\keys.xml")

        xdoc = Nothing
        ' The caller receives the value read before the file was overwritten.
        Return retkey
    End Function
End Class
End Namespace
