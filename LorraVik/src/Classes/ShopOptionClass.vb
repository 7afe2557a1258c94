' Holds the shop's display and checkout options, each with a default, and moves them to and from
' an XML element. populateMe reads flags, prompts and colours from the element's attributes, then
' nine further settings from its first nine child nodes, matched by position. rebuildNode clears
' the element and writes the same data back: attributes first, then one child element per setting
' in that same order. Flags are written as "1" or "0" by GXBoo and are read back as true only for
' "1". The constructor that takes a node stores the document and file name and then parses; the
' parameterless one keeps every default.
Namespace Classes
Public Class ShopOptionClass
#Region "Declarations"
    ''' <summary>
    ''' These initial values are what a property keeps when populateMe finds no matching attribute
    ''' or stops early.
    ''' </summary>
    Dim _DisplayNotice As Boolean = True

    Private _DisplayShippingRow As Boolean = True
    Private _minimumOrder As Decimal = 0
    Private _minimumOrderPrompt As String = "Your cart is below our minimum order value, please add more items"
    Private _EmptyCartPrompt As String = "Your cart is empty, please add items"
    Private _DisplayTaxRow As Boolean = True
    Private _DisplayTaxExempt As Boolean = False
    Private _BreadCrumbSeparator As String = ">"
    Private _useBreadCrumbs As Boolean = True
    Private _HomePageName As String = "home"
    Private _ReloadPage As Boolean = False
    Private _JumptoCart As Boolean = False

    ''' <summary>
    ''' Set by the parsing constructor. rebuildNode takes its own document argument rather than
    ''' using this field.
    ''' </summary>
    Dim myDoc As xml.XmlDocument
    Dim myFileName As String = ""

#End Region

#Region "Properties"

    ''' <summary>
    ''' These defaults stay in use until an alertblack or alertred attribute supplies a packed ARGB
    ''' integer.
    ''' </summary>
    Private _AlertBlack As Drawing.Color = Drawing.Color.Black
    Private _AlertRed As Drawing.Color = Drawing.Color.Red
    Private _ForceThumb As Boolean = False

#End Region

#Region "Public Procedures"
    Private _ExtraHtml As String = ""
    Private _ExtraMeta As String = ""
    Private _CSSFILE As String = ""
    Private _webaddress As String = ""

    Private _usevoucher As Boolean
    Private _vouchertext As String = ""
    Private _showleft As Boolean = False
    Private _showright As Boolean = False
    ''' <summary>
    ''' Stays 65 unless the ninth child node of the options element supplies another value.
    ''' </summary>
    Private _JPEGCompression As Long = 65
    Friend Property JPEGCompression() As Long
        Get
            Return _JPEGCompression
        End Get
        Set(ByVal Value As Long)
            _JPEGCompression = Value
        End Set
    End Property

    Friend Property UseVoucher() As Boolean
        Get
            Return _usevoucher
        End Get
        Set(ByVal Value As Boolean)
            _usevoucher = Value
        End Set
    End Property

    Friend Property VoucherText() As String
        Get
            Return _vouchertext
        End Get
        Set(ByVal Value As String)
            _vouchertext = Value
        End Set
    End Property

    Friend Property ExtraMeta() As String
        Get
            Return _ExtraMeta
        End Get
        Set(ByVal Value As String)
            _ExtraMeta = Value
        End Set
    End Property
    Friend Property ExtraHTML() As String
        Get
            Return _ExtraHtml
        End Get
        Set(ByVal Value As String)
            _ExtraHtml = Value
        End Set
    End Property
    Friend Property WebAddress() As String
        Get
            Return _webaddress
        End Get
        Set(ByVal Value As String)
            _webaddress = Value
        End Set
    End Property
    Friend Property CSSFILE() As String
        Get
            Return _CSSFILE
        End Get
        Set(ByVal Value As String)
            _CSSFILE = Value
        End Set
    End Property
    Friend Property ForceThumb() As Boolean
        Get
            Return _ForceThumb
        End Get
        Set(ByVal Value As Boolean)
            _ForceThumb = Value
        End Set
    End Property

    Friend Property AlertBlack() As Drawing.Color
        Get
            Return _AlertBlack
        End Get
        Set(ByVal Value As Drawing.Color)
            _AlertBlack = Value
        End Set
    End Property
    Friend Property AlertRed() As Drawing.Color
        Get
            Return _AlertRed
        End Get
        Set(ByVal Value As Drawing.Color)
            _AlertRed = Value
        End Set
    End Property
    Friend Property DisplayTaxRow() As Boolean
        Get
            Return _DisplayTaxRow
        End Get
        Set(ByVal Value As Boolean)
            _DisplayTaxRow = Value
        End Set
    End Property
    Friend Property DisplayTaxExempt() As Boolean
        Get
            Return _DisplayTaxExempt
        End Get
        Set(ByVal Value As Boolean)
            _DisplayTaxExempt = Value
        End Set
    End Property

    Friend Property DisplayNotice() As Boolean
        Get
            Return _DisplayNotice
        End Get
        Set(ByVal Value As Boolean)
            _DisplayNotice = Value
        End Set
    End Property

    Friend Property DisplayShippingRow() As Boolean
        Get
            Return _DisplayShippingRow
        End Get
        Set(ByVal Value As Boolean)
            _DisplayShippingRow = Value
        End Set
    End Property
    Friend Property MinimumOrder() As Decimal
        Get
            Return _minimumOrder
        End Get
        Set(ByVal Value As Decimal)
            _minimumOrder = Value
        End Set
    End Property
    Friend Property MinimumOrderPrompt() As String
        Get
            Return _minimumOrderPrompt
        End Get
        Set(ByVal Value As String)
            _minimumOrderPrompt = Value
        End Set
    End Property
    Friend Property EmptyCartPrompt() As String
        Get
            Return _EmptyCartPrompt
        End Get
        Set(ByVal Value As String)
            _EmptyCartPrompt = Value
        End Set
    End Property

    Friend Property BreadCrumbSeparator() As String
        Get
            Return _BreadCrumbSeparator
        End Get
        Set(ByVal Value As String)
            ' Empty input is ignored, and so is Nothing, because VB treats Nothing as equal to "".
            ' The separator starts as ">" and keeps its last non-empty value.
            If Value <> "" Then
                _BreadCrumbSeparator = Value
            End If
        End Set
    End Property
    Friend Property UseBreadCrumbs() As Boolean
        Get
            Return _useBreadCrumbs
        End Get
        Set(ByVal Value As Boolean)
            _useBreadCrumbs = Value
        End Set
    End Property
    Friend Property HomePageName() As String
        Get
            Return _HomePageName
        End Get
        Set(ByVal Value As String)
            _HomePageName = Value
        End Set
    End Property

    Friend Property JumpToCart() As Boolean
        Get
            Return _JumptoCart
        End Get
        Set(ByVal Value As Boolean)
            _JumptoCart = Value
        End Set
    End Property

    Friend Property ReloadPage() As Boolean
        Get
            Return _ReloadPage
        End Get
        Set(ByVal Value As Boolean)
            _ReloadPage = Value
        End Set
    End Property

    Friend Property ShowLeft() As Boolean
        Get
            Return _showleft
        End Get
        Set(ByVal Value As Boolean)
            _showleft = Value
        End Set
    End Property

    Friend Property ShowRight() As Boolean
        Get
            Return _showright
        End Get
        Set(ByVal Value As Boolean)
            _showright = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The document and file name are stored before parsing, so they are set even if parsing stops
    ''' early.
    ''' </summary>
    Friend Sub New(ByVal _myNode As xml.XmlNode, ByVal _myDoc As xml.XmlDocument, ByVal _fileName As String)
        myDoc = _myDoc
        myFileName = _fileName
        Call populateMe(_myNode)
    End Sub

    ''' <summary>
    ''' Leaves every option at its field default. populateMe can still be called on a node
    ''' afterwards.
    ''' </summary>
    Friend Sub New()
    End Sub

    Friend Sub populateMe(ByVal _myNode As xml.XmlNode)

        Dim strFileString As String = myFileName
        Dim attribute As xml.XmlNode = Nothing
        Dim myNode As xml.XmlNode = Nothing
        ' All parsing sits in one Try block. The first exception, such as non-numeric text or a
        ' child without a value attribute, ends parsing silently. Settings read before it keep
        ' their new values; the rest keep their previous ones.
        Try
            attribute = _myNode.Attributes.GetNamedItem("display_notice")
            If attribute IsNot Nothing Then
                ' A flag is true only for the exact text "1"; "true", "yes" and anything else give
                ' False. This matches what GXBoo writes.
                DisplayNotice = (attribute.Value = "1")
            End If
            attribute = _myNode.Attributes.GetNamedItem("display_shipping_row")
            If attribute IsNot Nothing Then
                DisplayShippingRow = (attribute.Value = "1")
            End If
            attribute = _myNode.Attributes.GetNamedItem("display_tax_row")
            If attribute IsNot Nothing Then
                DisplayTaxRow = (attribute.Value = "1")
            End If
            attribute = _myNode.Attributes.GetNamedItem("display_tax_exempt")
            If attribute IsNot Nothing Then
                DisplayTaxExempt = (attribute.Value = "1")
            End If
            attribute = _myNode.Attributes.GetNamedItem("MinimumOrderValue")
            If attribute IsNot Nothing Then
                ' The attribute text is converted to Decimal implicitly. Text that is not a number
                ' throws here and ends parsing before the prompts and later attributes are read.
                MinimumOrder = attribute.Value
            End If
            attribute = _myNode.Attributes.GetNamedItem("MinimumOrderPrompt")
            If attribute IsNot Nothing Then
                MinimumOrderPrompt = attribute.Value
            End If
            attribute = _myNode.Attributes.GetNamedItem("EmptyCartPrompt")
            If attribute IsNot Nothing Then
                EmptyCartPrompt = attribute.Value
            End If
            attribute = _myNode.Attributes.GetNamedItem("BreadCrumbSep")
            If attribute IsNot Nothing Then
                ' Goes through the property setter, so an empty BreadCrumbSep attribute leaves the
                ' current separator unchanged.
                BreadCrumbSeparator = attribute.Value
            End If
            attribute = _myNode.Attributes.GetNamedItem("usebreadcrumbs")
            If attribute IsNot Nothing Then
                UseBreadCrumbs = (attribute.Value = "1")
            End If
            'HomePageName
            attribute = _myNode.Attributes.GetNamedItem("HomePageName")
            If attribute IsNot Nothing Then
                HomePageName = attribute.Value
            End If
            'jumptocart
            attribute = _myNode.Attributes.GetNamedItem("jumptocart")
            If attribute IsNot Nothing Then
                JumpToCart = (attribute.Value = "1")
            End If
            'reload
            attribute = _myNode.Attributes.GetNamedItem("reloadpage")
            If attribute IsNot Nothing Then
                ReloadPage = (attribute.Value = "1")
            End If

            attribute = _myNode.Attributes.GetNamedItem("alertblack")
            If attribute IsNot Nothing Then
                ' The text is a signed 32-bit ARGB value, the same number Color.ToArgb produces;
                ' opaque black, for example, is -16777216.
                AlertBlack = System.Drawing.Color.FromArgb(CInt(attribute.Value))
            End If
            attribute = _myNode.Attributes.GetNamedItem("alertred")
            If attribute IsNot Nothing Then
                AlertRed = System.Drawing.Color.FromArgb(CInt(attribute.Value))
            End If
            attribute = _myNode.Attributes.GetNamedItem("forcethumb")
            If attribute IsNot Nothing Then
                ForceThumb = (attribute.Value = "1")
            End If

            ' Child nodes are matched by position only, never by name. Their order must stay as
            ' rebuildNode writes it: ExtraHTML, CSSFile, WebAddress, Usevoucher, VoucherText,
            ' ExtraMeta, ShowLeftColumn, ShowRightColumn, JPEGCompression. Any other child node,
            ' such as an XML comment, shifts every later position. ChildNodes returns Nothing past
            ' the end, so a shorter list leaves the remaining settings unchanged.
            myNode = _myNode.ChildNodes(0)
            ' If a child has no value attribute, GetNamedItem returns Nothing, and reading .Value
            ' then throws and ends parsing.
            If myNode IsNot Nothing Then ExtraHTML = myNode.Attributes.GetNamedItem("value").Value
            myNode = _myNode.ChildNodes(1)
            If myNode IsNot Nothing Then CSSFILE = myNode.Attributes.GetNamedItem("value").Value
            myNode = _myNode.ChildNodes(2)
            If myNode IsNot Nothing Then WebAddress = myNode.Attributes.GetNamedItem("value").Value

            myNode = _myNode.ChildNodes(3)
            ' CDbl makes "1" or "1.0" true and any other number false. Non-numeric text throws and
            ' ends parsing.
            If myNode IsNot Nothing Then UseVoucher = CDbl(myNode.Attributes.GetNamedItem("value").Value) = 1

            myNode = _myNode.ChildNodes(4)
            If myNode IsNot Nothing Then VoucherText = myNode.Attributes.GetNamedItem("value").Value

            myNode = _myNode.ChildNodes(5)
            If myNode IsNot Nothing Then ExtraMeta = myNode.Attributes.GetNamedItem("value").Value

            myNode = _myNode.ChildNodes(6)
            If myNode IsNot Nothing Then ShowLeft = CDbl(myNode.Attributes.GetNamedItem("value").Value) = 1

            myNode = _myNode.ChildNodes(7)
            If myNode IsNot Nothing Then ShowRight = CDbl(myNode.Attributes.GetNamedItem("value").Value) = 1

            myNode = _myNode.ChildNodes(8)
            ' CLng accepts numeric text with a fractional part and rounds it to a whole number.
            ' Text that is not numeric throws and is swallowed like the other failures.
            If myNode IsNot Nothing Then JPEGCompression = CLng(myNode.Attributes.GetNamedItem("value").Value)

        Catch myError As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Appends one child element named _name whose data sits in a single value attribute, the shape
    ''' populateMe reads back. _doc must be the document that owns _basenode, or AppendChild throws.
    ''' </summary>
    Private Sub AddNode(ByVal _name As String, ByVal _value As String, ByVal _doc As xml.XmlDocument, ByRef _basenode As xml.XmlNode)
        Dim newNode As xml.XmlNode = _doc.CreateElement(_name)
        Dim attrib01 As xml.XmlAttribute
        attrib01 = _doc.CreateAttribute("value")
        attrib01.Value = _value
        newNode.Attributes.Append(attrib01)
        _basenode.AppendChild(newNode)
    End Sub
    ''' <summary>
    ''' Returns the value between fixed markers: for "abc" the result is "![CDATA[abc]]".
    ''' </summary>
    Private Function CDATAWRAP(ByVal _value As String) As String
        Dim tmpString As String

        tmpString = "![CDATA["
        tmpString &= _value
        tmpString &= "]]"
        Return tmpString

    End Function


    ''' <summary>
    ''' RemoveAll first drops every existing attribute and child of the node, so anything not
    ''' written below is lost and the children come out in exactly the order populateMe expects. doc
    ''' must be the document that owns _inNode, or appending the attributes throws.
    ''' </summary>
    Friend Sub rebuildNode(ByRef _inNode As xml.XmlNode, ByVal doc As xml.XmlDocument)
        Dim myAttribute As xml.XmlAttribute
        Dim myNode As xml.XmlNode
        _inNode.RemoveAll()

        myAttribute = doc.CreateAttribute("display_notice")
        ' GXBoo writes "1" or "0", which populateMe reads back as the same flag.
        myAttribute.Value = GXBoo(DisplayNotice)
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("display_shipping_row")
        myAttribute.Value = GXBoo(DisplayShippingRow)
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("display_tax_row")
        myAttribute.Value = GXBoo(DisplayTaxRow)
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("display_tax_exempt")
        myAttribute.Value = GXBoo(DisplayTaxExempt)
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("MinimumOrderValue")
        ' GXDec formats the value through ShopHelper.Decimalise2Places, and populateMe converts
        ' that text back to Decimal implicitly.
        myAttribute.Value = GXDec(MinimumOrder)
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("MinimumOrderPrompt")
        myAttribute.Value = MinimumOrderPrompt
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("EmptyCartPrompt")
        myAttribute.Value = EmptyCartPrompt
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("BreadCrumbSep")
        myAttribute.Value = BreadCrumbSeparator
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("usebreadcrumbs")
        myAttribute.Value = GXBoo(UseBreadCrumbs)
        _inNode.Attributes.Append(myAttribute)
        'HomePageName
        myAttribute = doc.CreateAttribute("HomePageName")
        myAttribute.Value = HomePageName
        _inNode.Attributes.Append(myAttribute)
        'jumptocart
        myAttribute = doc.CreateAttribute("jumptocart")
        myAttribute.Value = GXBoo(JumpToCart)
        _inNode.Attributes.Append(myAttribute)

        'reloadpage
        myAttribute = doc.CreateAttribute("reloadpage")
        myAttribute.Value = GXBoo(ReloadPage)
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("alertblack")
        ' The ARGB integer is widened to Decimal only so it can go through GXDec. populateMe reads
        ' the text back with CInt and Color.FromArgb.
        myAttribute.Value = GXDec(CType(AlertBlack.ToArgb(), Decimal))
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("alertred")
        myAttribute.Value = GXDec(CType(AlertRed.ToArgb(), Decimal))
        _inNode.Attributes.Append(myAttribute)

        myAttribute = doc.CreateAttribute("forcethumb")
        myAttribute.Value = GXBoo(ForceThumb)
        _inNode.Attributes.Append(myAttribute)

        ' These calls fix the child order that populateMe relies on. Adding, removing or
        ' reordering one shifts every later setting on the next read.
        AddNode("ExtraHTML", ExtraHTML, doc, _inNode)
        AddNode("CSSFile", CSSFILE, doc, _inNode)
        AddNode("WebAddress", WebAddress, doc, _inNode)
        ' UseVoucher, ShowLeft and ShowRight are written as "1" or "0", which the reader's CDbl
        ' comparison with 1 turns back into the same flag.
        AddNode("Usevoucher", GXBoo(UseVoucher), doc, _inNode)
        AddNode("VoucherText", VoucherText, doc, _inNode)
        AddNode("ExtraMeta", ExtraMeta, doc, _inNode)
        AddNode("ShowLeftColumn", GXBoo(ShowLeft), doc, _inNode)
        AddNode("ShowRightColumn", GXBoo(ShowRight), doc, _inNode)
        ' JPEGCompression is widened to Decimal for GXDec and read back with CLng, which rounds
        ' any fractional part.
        AddNode("JPEGCompression", GXDec(JPEGCompression), doc, _inNode)

        myNode = Nothing
        myAttribute = Nothing
    End Sub

    Friend Function GXBoo(ByVal _option As Boolean) As String
        ' Produces the only two flag texts this class writes, and the form populateMe reads back.
        If _option Then Return "1" Else Return "0"
    End Function

    Friend Function GXDec(ByVal _option As Decimal) As String
        Return ShopHelper.Decimalise2Places(_option.ToString, True)
    End Function

    Friend Function GXDec0(ByVal _option As Decimal) As String
        ' Plain ToString with no further formatting, unlike GXDec.
        Return _option.ToString
    End Function

    ''' <summary>
    ''' Returns "true" or "false" in lower case. populateMe would read either one as False, since
    ''' its flags expect "1".
    ''' </summary>
    Function NOPBool(ByVal _options As Boolean) As String
        If _options Then
            Return "true"
        Else
            Return "false"
        End If
    End Function


End Class
End Namespace
