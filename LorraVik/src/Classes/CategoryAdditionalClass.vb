Imports System.Xml

Namespace Classes
''' <summary>
''' Extra data for one category: ten strings, ten numbers, ten flags, the category picture with its
''' alternate text, the intro text, the description and the parent category. As in
''' ProductAdditionalClass, each field is one child element of the category file's UserKeys element
''' with its value in the "value" attribute, and the children's fixed order defines which field is
''' which: 0-9 the strings, 10-19 the numbers, 20-29 the flags, then Image, AltImageText, IntroText,
''' Description and ParentFile (30-34).
''' </summary>
Public Class CategoryAdditionalClass
    Friend Property UserString1 As String = ""
    Friend Property UserString2 As String = ""
    Friend Property UserString3 As String = ""
    Friend Property UserString4 As String = ""
    Friend Property UserString5 As String = ""
    Friend Property UserString6 As String = ""
    Friend Property UserString7 As String = ""
    Friend Property UserString8 As String = ""
    Friend Property UserString9 As String = ""
    Friend Property UserString10 As String = ""

    Friend Property UserNumber1 As Decimal = 0
    Friend Property UserNumber2 As Decimal = 0
    Friend Property UserNumber3 As Decimal = 0
    Friend Property UserNumber4 As Decimal = 0
    Friend Property UserNumber5 As Decimal = 0
    Friend Property UserNumber6 As Decimal = 0
    Friend Property UserNumber7 As Decimal = 0
    Friend Property UserNumber8 As Decimal = 0
    Friend Property UserNumber9 As Decimal = 0
    Friend Property UserNumber10 As Decimal = 0

    Friend Property UserFlag1 As Boolean = False
    Friend Property UserFlag2 As Boolean = False
    Friend Property UserFlag3 As Boolean = False
    Friend Property UserFlag4 As Boolean = False
    Friend Property UserFlag5 As Boolean = False
    Friend Property UserFlag6 As Boolean = False
    Friend Property UserFlag7 As Boolean = False
    Friend Property UserFlag8 As Boolean = False
    Friend Property UserFlag9 As Boolean = False
    Friend Property UserFlag10 As Boolean = False

    Friend Property Image As String = ""
    Friend Property AltImageText As String = ""
    Friend Property IntroText As String = ""
    Friend Property Description As String = ""
    ''' <summary>
    ''' The parent category's file name without ".xml", upper case; CategoryData fills it in when empty.
    ''' </summary>
    Friend Property ParentFile As String = ""

    ''' <summary>
    ''' Reads the fields from the category's UserKeys element. A missing element, or missing
    ''' children at its end (an older file), leave the defaults; the document and file name are
    ''' not needed to read it.
    ''' </summary>
    Friend Sub New(ByVal _myNode As XmlNode, ByVal _myDoc As XmlDocument, ByVal _fileName As String)
        If _myNode Is Nothing Then Exit Sub
        Dim v(34) As String
        For i As Integer = 0 To 34
            Dim child As XmlNode = _myNode.ChildNodes.Item(i)
            If child IsNot Nothing AndAlso child.Attributes IsNot Nothing AndAlso child.Attributes.GetNamedItem("value") IsNot Nothing Then
                v(i) = child.Attributes.GetNamedItem("value").Value
            End If
        Next
        If v(0) IsNot Nothing Then UserString1 = v(0)
        If v(1) IsNot Nothing Then UserString2 = v(1)
        If v(2) IsNot Nothing Then UserString3 = v(2)
        If v(3) IsNot Nothing Then UserString4 = v(3)
        If v(4) IsNot Nothing Then UserString5 = v(4)
        If v(5) IsNot Nothing Then UserString6 = v(5)
        If v(6) IsNot Nothing Then UserString7 = v(6)
        If v(7) IsNot Nothing Then UserString8 = v(7)
        If v(8) IsNot Nothing Then UserString9 = v(8)
        If v(9) IsNot Nothing Then UserString10 = v(9)
        If v(10) IsNot Nothing Then Decimal.TryParse(v(10), UserNumber1)
        If v(11) IsNot Nothing Then Decimal.TryParse(v(11), UserNumber2)
        If v(12) IsNot Nothing Then Decimal.TryParse(v(12), UserNumber3)
        If v(13) IsNot Nothing Then Decimal.TryParse(v(13), UserNumber4)
        If v(14) IsNot Nothing Then Decimal.TryParse(v(14), UserNumber5)
        If v(15) IsNot Nothing Then Decimal.TryParse(v(15), UserNumber6)
        If v(16) IsNot Nothing Then Decimal.TryParse(v(16), UserNumber7)
        If v(17) IsNot Nothing Then Decimal.TryParse(v(17), UserNumber8)
        If v(18) IsNot Nothing Then Decimal.TryParse(v(18), UserNumber9)
        If v(19) IsNot Nothing Then Decimal.TryParse(v(19), UserNumber10)
        If v(20) IsNot Nothing Then UserFlag1 = (v(20) = "1")
        If v(21) IsNot Nothing Then UserFlag2 = (v(21) = "1")
        If v(22) IsNot Nothing Then UserFlag3 = (v(22) = "1")
        If v(23) IsNot Nothing Then UserFlag4 = (v(23) = "1")
        If v(24) IsNot Nothing Then UserFlag5 = (v(24) = "1")
        If v(25) IsNot Nothing Then UserFlag6 = (v(25) = "1")
        If v(26) IsNot Nothing Then UserFlag7 = (v(26) = "1")
        If v(27) IsNot Nothing Then UserFlag8 = (v(27) = "1")
        If v(28) IsNot Nothing Then UserFlag9 = (v(28) = "1")
        If v(29) IsNot Nothing Then UserFlag10 = (v(29) = "1")
        If v(30) IsNot Nothing Then Image = v(30)
        If v(31) IsNot Nothing Then AltImageText = v(31)
        If v(32) IsNot Nothing Then IntroText = v(32)
        If v(33) IsNot Nothing Then Description = v(33)
        If v(34) IsNot Nothing Then ParentFile = v(34)
    End Sub

    ''' <summary>
    ''' Rebuilds the UserKeys element from scratch, writing every field in the order New reads them.
    ''' Numbers are written with two decimals and flags as "1" or "0". doc must own _inNode.
    ''' </summary>
    Friend Sub rebuildNode(ByRef _inNode As XmlNode, ByVal doc As XmlDocument)
        _inNode.RemoveAll()
        AddNode("UserString1", UserString1, doc, _inNode)
        AddNode("UserString2", UserString2, doc, _inNode)
        AddNode("UserString3", UserString3, doc, _inNode)
        AddNode("UserString4", UserString4, doc, _inNode)
        AddNode("UserString5", UserString5, doc, _inNode)
        AddNode("UserString6", UserString6, doc, _inNode)
        AddNode("UserString7", UserString7, doc, _inNode)
        AddNode("UserString8", UserString8, doc, _inNode)
        AddNode("UserString9", UserString9, doc, _inNode)
        AddNode("UserString10", UserString10, doc, _inNode)
        AddNode("UserNumber1", ShopHelper.Decimalise2Places(UserNumber1.ToString), doc, _inNode)
        AddNode("UserNumber2", ShopHelper.Decimalise2Places(UserNumber2.ToString), doc, _inNode)
        AddNode("UserNumber3", ShopHelper.Decimalise2Places(UserNumber3.ToString), doc, _inNode)
        AddNode("UserNumber4", ShopHelper.Decimalise2Places(UserNumber4.ToString), doc, _inNode)
        AddNode("UserNumber5", ShopHelper.Decimalise2Places(UserNumber5.ToString), doc, _inNode)
        AddNode("UserNumber6", ShopHelper.Decimalise2Places(UserNumber6.ToString), doc, _inNode)
        AddNode("UserNumber7", ShopHelper.Decimalise2Places(UserNumber7.ToString), doc, _inNode)
        AddNode("UserNumber8", ShopHelper.Decimalise2Places(UserNumber8.ToString), doc, _inNode)
        AddNode("UserNumber9", ShopHelper.Decimalise2Places(UserNumber9.ToString), doc, _inNode)
        AddNode("UserNumber10", ShopHelper.Decimalise2Places(UserNumber10.ToString), doc, _inNode)
        AddNode("UserFlag1", If(UserFlag1, "1", "0"), doc, _inNode)
        AddNode("UserFlag2", If(UserFlag2, "1", "0"), doc, _inNode)
        AddNode("UserFlag3", If(UserFlag3, "1", "0"), doc, _inNode)
        AddNode("UserFlag4", If(UserFlag4, "1", "0"), doc, _inNode)
        AddNode("UserFlag5", If(UserFlag5, "1", "0"), doc, _inNode)
        AddNode("UserFlag6", If(UserFlag6, "1", "0"), doc, _inNode)
        AddNode("UserFlag7", If(UserFlag7, "1", "0"), doc, _inNode)
        AddNode("UserFlag8", If(UserFlag8, "1", "0"), doc, _inNode)
        AddNode("UserFlag9", If(UserFlag9, "1", "0"), doc, _inNode)
        AddNode("UserFlag10", If(UserFlag10, "1", "0"), doc, _inNode)
        AddNode("Image", Image, doc, _inNode)
        AddNode("AltImageText", AltImageText, doc, _inNode)
        AddNode("IntroText", IntroText, doc, _inNode)
        AddNode("Description", Description, doc, _inNode)
        AddNode("ParentFile", ParentFile, doc, _inNode)
    End Sub

    Private Sub AddNode(ByVal _name As String, ByVal _value As String, ByVal _doc As XmlDocument, ByVal _basenode As XmlNode)
        Dim xNode As XmlElement = _doc.CreateElement(_name)
        xNode.SetAttribute("value", _value)
        _basenode.AppendChild(xNode)
    End Sub
End Class
End Namespace
