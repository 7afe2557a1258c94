' Holds a product's extra values (ten strings, ten decimals, ten flags, six related-product
' strings, and two pictures with alternate texts) and moves them to and from an XML element.
' populateMe reads the element's children purely by position, taking each child's value attribute.
' rebuildNode clears an element and writes named children back in the same fixed order, so a node
' written by rebuildNode reads back into the same fields. Numbers are written through GXDec and
' flags through GXBoo as "1" or "0", which is the form populateMe tests for. The constructor that
' takes a node stores the document and file name before populating.
Imports System.Xml
Namespace Classes
''' <summary>
''' Instances start with empty strings, zero numbers and False flags, and each field keeps its
''' default for any value the XML does not supply.
''' </summary>
Public Class ProductAdditionalClass
    'additional information for the product (virtually)
    Private _AdditionalString1 As String = ""
    Private _AdditionalString2 As String = ""
    Private _AdditionalString3 As String = ""
    Private _AdditionalString4 As String = ""
    Private _AdditionalString5 As String = ""
    Private _AdditionalString6 As String = ""
    Private _AdditionalString7 As String = ""
    Private _AdditionalString8 As String = ""
    Private _AdditionalString9 As String = ""
    Private _AdditionalString10 As String = ""

    ''' <summary>
    ''' Decimal slots are filled from children 10 to 19, and on write each is turned to text by
    ''' GXDec.
    ''' </summary>
    Private _AdditionalNumber1 As Decimal = 0
    Private _AdditionalNumber2 As Decimal = 0
    Private _AdditionalNumber3 As Decimal = 0
    Private _AdditionalNumber4 As Decimal = 0
    Private _AdditionalNumber5 As Decimal = 0
    Private _AdditionalNumber6 As Decimal = 0
    Private _AdditionalNumber7 As Decimal = 0
    Private _AdditionalNumber8 As Decimal = 0
    Private _AdditionalNumber9 As Decimal = 0
    Private _AdditionalNumber10 As Decimal = 0

    ''' <summary>
    ''' Flag slots are filled from children 20 to 29, where only the text "1" gives True.
    ''' </summary>
    Private _AdditionalLogical1 As Boolean = False
    Private _AdditionalLogical2 As Boolean = False
    Private _AdditionalLogical3 As Boolean = False
    Private _AdditionalLogical4 As Boolean = False
    Private _AdditionalLogical5 As Boolean = False
    Private _AdditionalLogical6 As Boolean = False
    Private _AdditionalLogical7 As Boolean = False
    Private _AdditionalLogical8 As Boolean = False
    Private _AdditionalLogical9 As Boolean = False
    Private _AdditionalLogical10 As Boolean = False

    ''' <summary>
    ''' Related product slots are filled from children 30 to 35 and hold whatever text the value
    ''' attribute carried.
    ''' </summary>
    Private _RelatedProduct1 As String = ""
    Private _RelatedProduct2 As String = ""
    Private _RelatedProduct3 As String = ""
    Private _RelatedProduct4 As String = ""
    Private _RelatedProduct5 As String = ""
    Private _RelatedProduct6 As String = ""

    ''' <summary>
    ''' Set by the node constructor; the parameterless constructor leaves the document as Nothing
    ''' and the file name empty.
    ''' </summary>
    Private myDoc As XmlDocument
    Private myFileName As String = ""

#Region " attributes "
    ''' <summary>
    ''' Each property below passes straight through to its backing field with no checks, so any
    ''' value, including Nothing for the string ones, is stored as given.
    ''' </summary>
    Friend Property UserFlag1() As Boolean
        Get
            Return _AdditionalLogical1
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical1 = Value
        End Set
    End Property
    Friend Property UserFlag2() As Boolean
        Get
            Return _AdditionalLogical2
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical2 = Value
        End Set
    End Property
    Friend Property UserFlag3() As Boolean
        Get
            Return _AdditionalLogical3
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical3 = Value
        End Set
    End Property
    Friend Property UserFlag4() As Boolean
        Get
            Return _AdditionalLogical4
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical4 = Value
        End Set
    End Property
    Friend Property UserFlag5() As Boolean
        Get
            Return _AdditionalLogical5
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical5 = Value
        End Set
    End Property
    Friend Property UserFlag6() As Boolean
        Get
            Return _AdditionalLogical6
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical6 = Value
        End Set
    End Property
    Friend Property UserFlag7() As Boolean
        Get
            Return _AdditionalLogical7
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical7 = Value
        End Set
    End Property
    Friend Property UserFlag8() As Boolean
        Get
            Return _AdditionalLogical8
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical8 = Value
        End Set
    End Property
    Friend Property UserFlag9() As Boolean
        Get
            Return _AdditionalLogical9
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical9 = Value
        End Set
    End Property
    Friend Property UserFlag10() As Boolean
        Get
            Return _AdditionalLogical10
        End Get
        Set(ByVal Value As Boolean)
            _AdditionalLogical10 = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from the first child node, index 0, and written back as the UserString1 element.
    ''' </summary>
    Friend Property UserString1() As String
        Get
            Return _AdditionalString1
        End Get
        Set(ByVal Value As String)
            _AdditionalString1 = Value
        End Set
    End Property
    Friend Property UserString2() As String
        Get
            Return _AdditionalString2
        End Get
        Set(ByVal Value As String)
            _AdditionalString2 = Value
        End Set
    End Property
    Friend Property UserString3() As String
        Get
            Return _AdditionalString3
        End Get
        Set(ByVal Value As String)
            _AdditionalString3 = Value
        End Set
    End Property
    Friend Property UserString4() As String
        Get
            Return _AdditionalString4
        End Get
        Set(ByVal Value As String)
            _AdditionalString4 = Value
        End Set
    End Property
    Friend Property UserString5() As String
        Get
            Return _AdditionalString5
        End Get
        Set(ByVal Value As String)
            _AdditionalString5 = Value
        End Set
    End Property
    Friend Property UserString6() As String
        Get
            Return _AdditionalString6
        End Get
        Set(ByVal Value As String)
            _AdditionalString6 = Value
        End Set
    End Property
    Friend Property UserString7() As String
        Get
            Return _AdditionalString7
        End Get
        Set(ByVal Value As String)
            _AdditionalString7 = Value
        End Set
    End Property
    Friend Property UserString8() As String
        Get
            Return _AdditionalString8
        End Get
        Set(ByVal Value As String)
            _AdditionalString8 = Value
        End Set
    End Property
    Friend Property UserString9() As String
        Get
            Return _AdditionalString9
        End Get
        Set(ByVal Value As String)
            _AdditionalString9 = Value
        End Set
    End Property
    Friend Property UserString10() As String
        Get
            Return _AdditionalString10

        End Get
        Set(ByVal Value As String)
            _AdditionalString10 = Value

        End Set
    End Property
    ''' <summary>
    ''' Stored as plain text; nothing in this class looks the value up or validates it.
    ''' </summary>
    Friend Property RelatedProduct1() As String
        Get
            Return _RelatedProduct1
        End Get
        Set(ByVal Value As String)
            _RelatedProduct1 = Value
        End Set
    End Property
    Friend Property RelatedProduct2() As String
        Get
            Return _RelatedProduct2

        End Get
        Set(ByVal Value As String)
            _RelatedProduct2 = Value
        End Set
    End Property
    Friend Property RelatedProduct3() As String
        Get

            Return _RelatedProduct3
        End Get
        Set(ByVal Value As String)
            _RelatedProduct3 = Value
        End Set
    End Property
    Friend Property RelatedProduct4() As String
        Get
            Return _RelatedProduct4

        End Get
        Set(ByVal Value As String)
            _RelatedProduct4 = Value
        End Set
    End Property
    Friend Property RelatedProduct5() As String
        Get
            Return _RelatedProduct5
        End Get
        Set(ByVal Value As String)
            _RelatedProduct5 = Value
        End Set
    End Property
    Friend Property RelatedProduct6() As String
        Get
            Return _RelatedProduct6

        End Get
        Set(ByVal Value As String)
            _RelatedProduct6 = Value
        End Set
    End Property
    ''' <summary>
    ''' The picture fields sit next to their properties and are filled from children 36 to 39, in
    ''' the order Picture2, AltPicture2, Picture3, AltPicture3.
    ''' </summary>
    Private _picture2 As String = ""
    Friend Property Picture2() As String
        Get
            Return _picture2
        End Get
        Set(ByVal Value As String)
            _picture2 = Value
        End Set
    End Property
    Private _altpict2 As String = ""
    ''' <summary>
    ''' Written under the element name Pict2Alt; because populateMe ignores element names, only its
    ''' position at index 37 matters.
    ''' </summary>
    Friend Property AltPicture2() As String
        Get
            Return _altpict2
        End Get
        Set(ByVal Value As String)
            _altpict2 = Value
        End Set
    End Property
    Private _picture3 As String = ""
    Friend Property Picture3() As String
        Get
            Return _picture3
        End Get
        Set(ByVal Value As String)
            _picture3 = Value
        End Set
    End Property
    Private _altpict3 As String = ""
    ''' <summary>
    ''' Written as Pict3Alt and read back from index 39, the last child populateMe looks at.
    ''' </summary>
    Friend Property AltPicture3() As String
        Get
            Return _altpict3
        End Get
        Set(ByVal Value As String)
            _altpict3 = Value
        End Set
    End Property
    ''' <summary>
    ''' Filled from child 10; the setter receives the Decimal that VB produces when populateMe
    ''' assigns the attribute text to it.
    ''' </summary>
    Friend Property UserNumber1() As Decimal
        Get
            Return _AdditionalNumber1
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber1 = Value
        End Set
    End Property
    Friend Property UserNumber2() As Decimal
        Get
            Return _AdditionalNumber2
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber2 = Value
        End Set
    End Property
    Friend Property UserNumber3() As Decimal
        Get
            Return _AdditionalNumber3
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber3 = Value
        End Set
    End Property
    Friend Property UserNumber4() As Decimal
        Get
            Return _AdditionalNumber4
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber4 = Value
        End Set
    End Property
    Friend Property UserNumber5() As Decimal
        Get
            Return _AdditionalNumber5
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber5 = Value
        End Set
    End Property
    Friend Property UserNumber6() As Decimal
        Get
            Return _AdditionalNumber6
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber6 = Value
        End Set
    End Property
    Friend Property UserNumber7() As Decimal
        Get
            Return _AdditionalNumber7
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber7 = Value
        End Set
    End Property
    Friend Property UserNumber8() As Decimal
        Get
            Return _AdditionalNumber8
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber8 = Value
        End Set
    End Property
    Friend Property UserNumber9() As Decimal
        Get
            Return _AdditionalNumber9
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber9 = Value
        End Set
    End Property
    Friend Property UserNumber10() As Decimal
        Get
            Return _AdditionalNumber10
        End Get
        Set(ByVal Value As Decimal)
            _AdditionalNumber10 = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The document and file name are stored before populateMe runs, so they are set even when
    ''' reading the node stops early.
    ''' </summary>
    Friend Sub New(ByVal _myNode As XmlNode, ByVal _myDoc As XmlDocument, ByVal _fileName As String)
        myDoc = _myDoc
        myFileName = _fileName
        populateMe(_myNode)
    End Sub
    ''' <summary>
    ''' Leaves every field at its declared default; callers set values through the properties and
    ''' write them out with rebuildNode.
    ''' </summary>
    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Reads up to forty children by index, and a missing child leaves its field untouched. For
    ''' example, an element with 12 children sets UserString1 to 10 and UserNumber1 to 2 and nothing
    ''' else. Calling it again on a shorter node keeps earlier values in the fields it does not
    ''' reach.
    ''' </summary>
    Friend Sub populateMe(ByVal _myNode As XmlNode)

        'populate the class with the data from the node
        Dim myName As String = myFileName
        Dim myNode As XmlNode = Nothing
        ' Any exception, such as a child without a value attribute or text that will not convert
        ' to Decimal, ends the read at that child and is swallowed. Earlier fields keep what was
        ' read, and later ones keep their prior values.
        Try
            ' ChildNodes.Item returns Nothing for an index past the end, which is what the Nothing
            ' checks guard. Every child node counts toward the index, so the field each value
            ' lands in depends on the exact child order.
            myNode = _myNode.ChildNodes.Item(0)
            If Not myNode Is Nothing Then
                ' GetNamedItem returns Nothing when the attribute is absent, and reading Value
                ' then throws, which hands control to the Catch.
                UserString1 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(1)
            If Not myNode Is Nothing Then
                UserString2 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(2)
            If Not myNode Is Nothing Then
                UserString3 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(3)
            If Not myNode Is Nothing Then
                UserString4 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(4)
            If Not myNode Is Nothing Then
                UserString5 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(5)
            If Not myNode Is Nothing Then
                UserString6 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(6)
            If Not myNode Is Nothing Then
                UserString7 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(7)
            If Not myNode Is Nothing Then
                UserString8 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(8)
            If Not myNode Is Nothing Then
                UserString9 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            ' Index 9 is the last string slot; the numbers start at index 10.
            myNode = _myNode.ChildNodes.Item(9)
            If Not myNode Is Nothing Then
                UserString10 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If


            ' Assigning attribute text to a Decimal property uses VB's implicit string conversion.
            ' For example, value="12.5" gives 12.5, while text that does not convert throws and
            ' stops the read here.
            myNode = _myNode.ChildNodes.Item(10)
            If Not myNode Is Nothing Then
                UserNumber1 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(11)
            If Not myNode Is Nothing Then
                UserNumber2 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(12)
            If Not myNode Is Nothing Then
                UserNumber3 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(13)
            If Not myNode Is Nothing Then
                UserNumber4 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(14)
            If Not myNode Is Nothing Then
                UserNumber5 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(15)
            If Not myNode Is Nothing Then
                UserNumber6 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(16)
            If Not myNode Is Nothing Then
                UserNumber7 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(17)
            If Not myNode Is Nothing Then
                UserNumber8 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(18)
            If Not myNode Is Nothing Then
                UserNumber9 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(19)
            If Not myNode Is Nothing Then
                UserNumber10 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(20)
            If Not myNode Is Nothing Then
                ' Only the exact text "1" sets True; "0", "true" or "" all give False, which
                ' matches the digits GXBoo writes.
                UserFlag1 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            myNode = _myNode.ChildNodes.Item(21)
            If Not myNode Is Nothing Then
                UserFlag2 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            myNode = _myNode.ChildNodes.Item(22)
            If Not myNode Is Nothing Then
                UserFlag3 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            myNode = _myNode.ChildNodes.Item(23)
            If Not myNode Is Nothing Then
                UserFlag4 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            myNode = _myNode.ChildNodes.Item(24)
            If Not myNode Is Nothing Then
                UserFlag5 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            myNode = _myNode.ChildNodes.Item(25)
            If Not myNode Is Nothing Then
                UserFlag6 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            myNode = _myNode.ChildNodes.Item(26)
            If Not myNode Is Nothing Then
                UserFlag7 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            myNode = _myNode.ChildNodes.Item(27)
            If Not myNode Is Nothing Then
                UserFlag8 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            myNode = _myNode.ChildNodes.Item(28)
            If Not myNode Is Nothing Then
                UserFlag9 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If
            ' Index 29 closes the flag block, so a node with exactly 30 children stops here and
            ' leaves the related products and pictures as they were.
            myNode = _myNode.ChildNodes.Item(29)
            If Not myNode Is Nothing Then
                UserFlag10 = (myNode.Attributes.GetNamedItem("value").Value = "1")
            Else
            End If

            ' Indices 30 to 35 fill RelatedProduct1 to RelatedProduct6 in order.
            myNode = _myNode.ChildNodes.Item(30)
            If Not myNode Is Nothing Then
                RelatedProduct1 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(31)
            If Not myNode Is Nothing Then
                RelatedProduct2 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(32)
            If Not myNode Is Nothing Then
                RelatedProduct3 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(33)
            If Not myNode Is Nothing Then
                RelatedProduct4 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(34)
            If Not myNode Is Nothing Then
                RelatedProduct5 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(35)
            If Not myNode Is Nothing Then
                RelatedProduct6 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If

            ' Indices 36 to 39 match the last four AddNode calls in rebuildNode, including the
            ' Pict2Alt and Pict3Alt elements.
            myNode = _myNode.ChildNodes.Item(36)
            If Not myNode Is Nothing Then
                Picture2 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(37)
            If Not myNode Is Nothing Then
                AltPicture2 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(38)
            If Not myNode Is Nothing Then
                Picture3 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
            myNode = _myNode.ChildNodes.Item(39)
            If Not myNode Is Nothing Then
                AltPicture3 = myNode.Attributes.GetNamedItem("value").Value
            Else
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Replaces the node's contents with forty elements in the exact index order populateMe
    ''' expects. Reordering or inserting calls here shifts every later field on the next read.
    ''' </summary>
    Friend Sub rebuildNode(ByRef _inNode As XmlNode, ByVal doc As XmlDocument)
        ' RemoveAll drops the node's attributes as well as its children, so nothing old is left
        ' alongside the new elements.
        _inNode.RemoveAll()

        ' doc must be the document that owns _inNode, because AppendChild rejects nodes created by
        ' a different document.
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

        ' Numbers go through GXDec, so their stored text is whatever ShopHelper.Decimalise2Places
        ' returns for the decimal's string form.
        AddNode("UserNumber1", GXDec(UserNumber1), doc, _inNode)
        AddNode("UserNumber2", GXDec(UserNumber2), doc, _inNode)
        AddNode("UserNumber3", GXDec(UserNumber3), doc, _inNode)
        AddNode("UserNumber4", GXDec(UserNumber4), doc, _inNode)
        AddNode("UserNumber5", GXDec(UserNumber5), doc, _inNode)
        AddNode("UserNumber6", GXDec(UserNumber6), doc, _inNode)
        AddNode("UserNumber7", GXDec(UserNumber7), doc, _inNode)
        AddNode("UserNumber8", GXDec(UserNumber8), doc, _inNode)
        AddNode("UserNumber9", GXDec(UserNumber9), doc, _inNode)
        AddNode("UserNumber10", GXDec(UserNumber10), doc, _inNode)

        ' Flags become "1" or "0", so a True flag written here reads back as True in populateMe.
        AddNode("UserFlag1", GXBoo(UserFlag1), doc, _inNode)
        AddNode("UserFlag2", GXBoo(UserFlag2), doc, _inNode)
        AddNode("UserFlag3", GXBoo(UserFlag3), doc, _inNode)
        AddNode("UserFlag4", GXBoo(UserFlag4), doc, _inNode)
        AddNode("UserFlag5", GXBoo(UserFlag5), doc, _inNode)
        AddNode("UserFlag6", GXBoo(UserFlag6), doc, _inNode)
        AddNode("UserFlag7", GXBoo(UserFlag7), doc, _inNode)
        AddNode("UserFlag8", GXBoo(UserFlag8), doc, _inNode)
        AddNode("UserFlag9", GXBoo(UserFlag9), doc, _inNode)
        AddNode("UserFlag10", GXBoo(UserFlag10), doc, _inNode)

        AddNode("RelatedProduct1", RelatedProduct1, doc, _inNode)
        AddNode("RelatedProduct2", RelatedProduct2, doc, _inNode)
        AddNode("RelatedProduct3", RelatedProduct3, doc, _inNode)
        AddNode("RelatedProduct4", RelatedProduct4, doc, _inNode)
        AddNode("RelatedProduct5", RelatedProduct5, doc, _inNode)
        AddNode("RelatedProduct6", RelatedProduct6, doc, _inNode)

        ' The alternate-picture texts use the names Pict2Alt and Pict3Alt; populateMe reads them
        ' by position only.
        AddNode("Picture2", Picture2, doc, _inNode)
        AddNode("Pict2Alt", AltPicture2, doc, _inNode)
        AddNode("Picture3", Picture3, doc, _inNode)
        AddNode("Pict3Alt", AltPicture3, doc, _inNode)


    End Sub
    ''' <summary>
    ''' Builds an element named _name with a single value attribute and appends it to the base node.
    ''' For example, AddNode("UserFlag1", "1", ...) adds &lt;UserFlag1 value="1"/&gt;. The ByRef
    ''' base node is only appended to, never replaced.
    ''' </summary>
    Private Sub AddNode(ByVal _name As String, ByVal _value As String, ByVal _doc As XmlDocument, ByRef _basenode As XmlNode)
        Dim xNode As XmlNode = _doc.CreateElement(_name)
        Dim xAtt As XmlAttribute = _doc.CreateAttribute("value")

        ' An empty value still produces the attribute as value="", so every child written here has
        ' the value attribute populateMe reads.
        xAtt.Value = _value
        xNode.Attributes.Append(xAtt)

        ' Appending in call order is what fixes each element's index for the next read.
        _basenode.AppendChild(xNode)
    End Sub
    ''' <summary>
    ''' True gives "1" and False gives "0", the form populateMe compares against when it reads
    ''' flags.
    ''' </summary>
    Friend Function GXBoo(ByVal _option As Boolean) As String
        If _option Then
            Return "1"
        Else
            Return "0"
        End If
    End Function
    ''' <summary>
    ''' Passes the decimal's ToString text, which follows the current culture, to
    ''' ShopHelper.Decimalise2Places and returns its result unchanged.
    ''' </summary>
    Friend Function GXDec(ByVal _option As Decimal) As String

        Return ShopHelper.Decimalise2Places(_option.ToString)

    End Function

    ''' <summary>
    ''' Gives the lowercase words "true" or "false" rather than GXBoo's digits. populateMe would
    ''' read "true" as False, so this form does not round-trip through the flags written into this
    ''' node.
    ''' </summary>
    Public Function NOPBool(ByVal _options As Boolean) As String
        If _options Then
            Return "true"
        Else
            Return "false"
        End If
    End Function
End Class
End Namespace
