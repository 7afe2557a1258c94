' Brings a shop's XML data files (shop, product and category) up to the version held in
' SFXMLVERSION by adding any missing elements and attributes with default values, then saving the
' file in place. checkXML is the entry point: it records the path, rewrites the XML declaration's
' encoding, loads the document and picks a checker from the first two letters of the file name.
' Each checker sets NameNode first, because every helper prefixes its relative path with it. Shop
' checks also copy template files into the shop folder. Category checks add the category to each
' listed product's own categories.
Imports System.Xml
Imports System.Xml.XPath
Imports System.IO
Imports SF4Library.ShopData
Imports SF4Library.ProductData
Imports SF4Library.Category
Imports SF4Library.OrderData
Imports LorraVik.SFASK


Namespace Classes
''' <summary>
''' Holds the state of one check, shared between checkXML and the helpers; the helpers read XMLDOC
''' and NameNode, and the template copiers read filename, so they work only after checkXML has set
''' these.
''' </summary>
Public Class XMLChecker
    Private filename As String
    Private ShopPath As String
    Private Fileid As String
    Private XMLDOC As XmlDocument
    Private XMLOK As Boolean = False
    ''' <summary>
    ''' Target schema version: written into version attributes through CStr and compared against the
    ''' loaded file's version attribute to decide whether a product or category file needs checking.
    ''' </summary>
    Private SFXMLVERSION As Double = 4.4
    Private Root As XmlNode
    ''' <summary>
    ''' XPath of the root element ("/shop", "/product" or "/category") that the helpers put in front
    ''' of each relative path, so "/meta/title" becomes "/product/meta/title".
    ''' </summary>
    Private NameNode As String
    Private count As Integer = 0

    ''' <summary>
    ''' _pricefix is passed through to CheckProduct. It has no effect on shop or category files.
    ''' </summary>
    Friend Sub checkXML(ByVal _filename As String, ByVal _ignoreVersion As Boolean, ByVal _pricefix As Boolean)
        Dim FileType As String
        filename = _filename
        ' Splits the path at its last backslash: "C:\shops\a\pr12.xml" gives ShopPath "C:\shops\a"
        ' and Fileid "pr12.xml".
        ShopPath = _filename.Remove(_filename.LastIndexOf("\"), _filename.Length - _filename.LastIndexOf("\"))
        Fileid = _filename.Remove(0, _filename.LastIndexOf("\") + 1)
        ' Runs outside the Try, so a missing or malformed file throws from here to the caller
        ' instead of reaching AskQuestion. It rewrites the file on disk before the Load below
        ' reads it.
        UNICODE(filename)
        XMLDOC = New XmlDocument
        Try
            XMLDOC.Load(filename)
            Root = XMLDOC.DocumentElement
            ' Shop files are always rechecked. Product and category files already at the current
            ' version are skipped, and not saved, unless _ignoreVersion is set. A missing version
            ' attribute throws, the exception is swallowed, and the check goes ahead.
            If Fileid.StartsWith("sh") Then
            Else
                If _ignoreVersion = False Then
                    Try
                        If Root.Attributes("version").Value = SFXMLVERSION Then
                            Exit Sub
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If
            'here we check the XML
            FileType = filename.Remove(0, filename.LastIndexOf("\") + 1)
            ' The file name's first two characters pick the checker, e.g. "ca7.xml" gives "ca". A
            ' prefix matching no Case runs no checker, but the document is still saved below.
            FileType = FileType.Substring(0, 2)

            Select Case FileType
                Case "sh"
                    NameNode = "/shop"
                    CheckShop()
                Case "pr"
                    NameNode = "/product"
                    CheckProduct(_pricefix)
                Case "ca"
                    NameNode = "/category"
                    CheckCategory()
            End Select
            ' Writes the checked document back over the same file; the version skip above returns
            ' before this line, so skipped files are not rewritten here.
            XMLDOC.Save(filename)
            XMLDOC = Nothing
        Catch ex As Exception
            ' Any failure while loading, checking or saving is reported through AskQuestion with
            ' the exception text. In-memory changes are then not written.
            AskQuestion(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies keys.xml from the application's config\templates folder into the shop folder only
    ''' when the shop has none, so an existing keys.xml is never overwritten. shopFolder keeps its
    ''' trailing backslash.
    ''' </summary>
    Friend Sub CreateKeysXml()
        Dim shopFolder As String = filename.Substring(0, filename.LastIndexOf("\") + 1)
        If File.Exists(shopFolder & "keys.xml") Then

        Else
            Dim templateFolder As String = GoApplication.StartupPath
            templateFolder &= "\config\templates\"
            Dim sw As StreamWriter = File.CreateText(shopFolder & "keys.xml")
            Dim sr As New StreamReader(templateFolder & "keys.xml")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Gives the shop folder each of nine page files (index, header, footer, about, help, terms,
    ''' cart, checkout, search) by copying the matching .dat template into a .info file. Each file
    ''' is created only when it is absent, so edited pages are kept.
    ''' </summary>
    Friend Sub CheckInfo()
        Dim shopFolder As String = filename.Substring(0, filename.LastIndexOf("\") + 1)
        Dim templateFolder As String = GoApplication.StartupPath
        templateFolder &= "\config\templates\"
        Dim sw As StreamWriter
        Dim sr As StreamReader
        If Not File.Exists(shopFolder & "index.info") Then
            sw = File.CreateText(shopFolder & "index.info")
            sr = New StreamReader(templateFolder & "index.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If
        If File.Exists(shopFolder & "header.info") Then

        Else
            sw = File.CreateText(shopFolder & "header.info")
            sr = New StreamReader(templateFolder & "header.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If
        If File.Exists(shopFolder & "footer.info") Then

        Else
            sw = File.CreateText(shopFolder & "footer.info")
            sr = New StreamReader(templateFolder & "footer.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If
        If File.Exists(shopFolder & "about.info") Then

        Else
            sw = File.CreateText(shopFolder & "about.info")
            sr = New StreamReader(templateFolder & "about.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If
        If File.Exists(shopFolder & "help.info") Then

        Else
            sw = File.CreateText(shopFolder & "help.info")
            sr = New StreamReader(templateFolder & "help.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If
        If File.Exists(shopFolder & "terms.info") Then

        Else
            sw = File.CreateText(shopFolder & "terms.info")
            sr = New StreamReader(templateFolder & "terms.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If
        If File.Exists(shopFolder & "_cart.info") Then

        Else
            ' The shop file gets a leading underscore ("_cart.info") while its template is plain
            ' "cart.dat".
            sw = File.CreateText(shopFolder & "_cart.info")
            sr = New StreamReader(templateFolder & "cart.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If

        If File.Exists(shopFolder & "checkout.info") Then

        Else
            sw = File.CreateText(shopFolder & "checkout.info")
            sr = New StreamReader(templateFolder & "checkout.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If
        If File.Exists(shopFolder & "search.info") Then

        Else
            sw = File.CreateText(shopFolder & "search.info")
            sr = New StreamReader(templateFolder & "search.dat")
            sw.Write(sr.ReadToEnd())
            sw.Close()
            sr.Close()
        End If


    End Sub
    ''' <summary>
    ''' Order matters: AppendNode finds a new element's parent by XPath, so each parent such as
    ''' "/created" is added before children like "/created/date". Values are set only on creation,
    ''' so an existing shop keeps its stored created date and time.
    ''' </summary>
    Friend Sub CheckShop()
        CreateKeysXml()
        CheckInfo()
        AppendAttributeNode("/", "name", "")
        AppendAttributeNode("/", "currency", "0")
        AppendAttributeNode("/", "pelradex_id", "Not specified")
        AppendAttributeNode("/", "sf_pwd", "Password")
        AppendAttributeNode("/", "version", CStr(SFXMLVERSION))
        ' The append leaves an older version value untouched, so this overwrite is what moves the
        ' file to the current version.
        SetXmlAttributeValue("/", "version", CStr(SFXMLVERSION))
        AppendNode("/created", "")
        AppendNode("/created/date", Now.Date.ToString)
        AppendNode("/created/time", Now.TimeOfDay.ToString)
        AppendNode("/meta", "")
        AppendNode("/meta/title", "")
        AppendNode("/meta/description", "")
        AppendNode("/meta/keywords", "")
        AppendNode("/shopoptions", "")
        AppendNode("/main_description", "")
        AppendNode("/last_published", "Never")
        AppendNode("/last_generated_html", "Never")
        AppendNode("/last_archived", "Never")
        AppendNode("/categories", "")
        AppendNode("/index_page", "")
        AppendNode("/major_links", "")
        AppendNode("/p_key", "Not Done")
        AppendNode("/auto_pkey", "")
        AppendNode("/order_server_pw", "Not Done")
        AppendNode("/tax_item", "")
        AppendNode("/thumbnail", "")
        AppendAttributeNode("/thumbnail", "X", "100")
        AppendAttributeNode("/thumbnail", "Y", "100")
        AppendAttributeNode("/thumbnail", "ThumbAspect", "X")
        AppendAttributeNode("/thumbnail", "DefaultImagePath", "C:\")
        AppendNode("/order_server", "https://orders.example/admin/index.cfm")
        ' Unlike the other elements, this value is forced on every check, replacing whatever the
        ' file held.
        SetXmlNodeValue("/order_server", "https://orders.example/admin/index.cfm")
        AppendNode("/contact_email", "")
        AppendNode("/shop_keywords", "")
        AppendNode("/fullname", "")
        AppendNode("/companyname", "")
        AppendNode("/telephone", "")
        AppendNode("/email", "")
        AppendNode("/address1", "")
        AppendNode("/address2", "")
        AppendNode("/city", "")
        AppendNode("/country", "")
        AppendNode("/postal", "")
        AppendNode("/credit_cards", "")
        AppendNode("/infopages", "")
        ' Adds the attribute to each child of /infopages rather than to /infopages itself; with no
        ' children nothing changes.
        AppendAttributeList("/infopages", "metatitle", "")
        AppendAttributeList("/infopages", "metadescription", "")
        AppendAttributeList("/infopages", "metakeywords", "")
        AppendNode("/style", "")
        AppendNode("/style/theme", "General grey blue tabs")
        AppendNode("/style/columns", "")
        AppendAttributeNode("/style/columns", "left", "true")
        AppendAttributeNode("/style/columns", "right", "false")
        AppendNode("/style/left", "")
        AppendNode("/style/right", "")
        AppendNode("/style/header", "")
        AppendNode("/style/footer", "")
        AppendNode("/ftp", "")
        AppendAttributeNode("/ftp", "verified", "0")
        AppendNode("/ftp/hostname", "")
        AppendNode("/ftp/ip", "")
        AppendNode("/ftp/user", "")
        AppendNode("/ftp/password", "Not Done")
        AppendNode("/ftp/port", "21")
        AppendNode("/ftp/ftp_path", "")
        AppendNode("/tax", "")
        AppendAttributeList("/tax", "default", "no")
        AppendNode("/default_options", "")
        AppendNode("/shipping", "")
        AppendAttributeNode("/shipping", "policy", "peritem")
    End Sub

    Friend Sub CheckProduct(ByVal _pricefix As Boolean)
        AppendAttributeNode("/", "id", "")
        AppendAttributeNode("/", "name", "")
        AppendAttributeNode("/", "active", "1")
        AppendAttributeNode("/", "altinc", "")
        AppendAttributeNode("/", "altcatinc", "")
        AppendAttributeNode("/", "altcatclass", "")
        AppendAttributeNode("/", "version", CStr(SFXMLVERSION))
        SetXmlAttributeValue("/", "version", CStr(SFXMLVERSION))
        AppendNode("/product_name_caption", "")
        AppendNode("/price", "0.00")
        ' /price is guaranteed to exist by the line above. Text that does not convert to Decimal
        ' throws, and checkXML then reports it without saving.
        Dim _currentPrice As Decimal = CType(GetXMLNodeValue("/price"), Decimal)
        ' With _pricefix the stored price is divided by 100, e.g. "1999" becomes 19.99. The
        ' division happens on every check run with the flag, so the version skip in checkXML is
        ' what keeps an already-checked file from being divided again.
        If _pricefix Then
            _currentPrice = _currentPrice / 100
        End If
        ' Math.Round on Decimal rounds halves to even, so 12.345 becomes 12.34 and 12.355 becomes
        ' 12.36.
        _currentPrice = Math.Round(_currentPrice, 2)
        SetXmlNodeValue("/price", _currentPrice.ToString)
        AppendAttributeNode("/price", "taxname", "")
        AppendAttributeNode("/price", "tax", "0")
        AppendNode("/price_caption", "")
        AppendNode("/meta", "")
        AppendNode("/meta/title", "")
        AppendNode("/meta/description", "")
        AppendNode("/meta/keywords", "")
        AppendNode("/shopkeeper_id", "")
        AppendNode("/short_description", "")
        AppendNode("/short_desc_caption", "")
        AppendNode("/description", "")
        AppendNode("/description_caption", "")
        AppendNode("/tax_exempt", "no")
        AppendNode("/tax_exempt_caption", "")
        AppendNode("/out_of_stock", "")
        AppendNode("/out_of_stock_caption", "")
        AppendNode("/default_qauntity", "1")
        AppendNode("/default_qauntity_caption", "")
        AppendNode("/image", "")
        AppendAttributeNode("/image", "file", "")
        AppendAttributeNode("/image", "alt", "")
        AppendAttributeNode("/image", "thumbx", "0")
        AppendAttributeNode("/image", "thumby", "0")
        AppendAttributeNode("/image", "thumbaspect", "D")
        AppendNode("/template", "")
        AppendNode("/hot_spot", "")
        AppendNode("/hot_spot/hotspot1", "")
        AppendNode("/hot_spot/hotspot2", "")
        AppendNode("/hot_spot/hotspot3", "")
        AppendNode("/categories", "")
        AppendNode("/linked_products", "")
        AppendNode("/special_offer", "")
        AppendNode("/remove_date", "")
        AppendNode("/remove_date_value", "")
        AppendNode("/option_set1", "")
        AppendAttributeNode("/option_set1", "custom", "0")
        AppendAttributeNode("/option_set1", "name", "")
        AppendAttributeNode("/option_set1", "exclude", "0")
        ' A custom option set gets "{Custom}" in front of its name, e.g. "Colour" becomes
        ' "{Custom}Colour". The StartsWith test keeps repeated checks from adding the prefix
        ' twice.
        If GetXmlAttributeValue("/option_set1", "custom") = "1" Then
            If GetXmlAttributeValue("/option_set1", "name").StartsWith("{Custom}") Then

            Else
                SetXmlAttributeValue("/option_set1", "name", _
                                     "{Custom}" & GetXmlAttributeValue("/option_set1", "name"))
            End If
        End If
        ' A name of "0" is cleared. This runs after the prefix step, so a custom set named "0" has
        ' already become "{Custom}0" and is kept.
        If GetXmlAttributeValue("/option_set1", "name") = "0" Then SetXmlAttributeValue("/option_set1", "name", "")
        ' Option sets 2 to 4 repeat the same append, prefix and clear steps as set 1.
        AppendNode("/option_set2", "")
        AppendAttributeNode("/option_set2", "custom", "0")
        AppendAttributeNode("/option_set2", "name", "")
        AppendAttributeNode("/option_set2", "exclude", "0")
        If GetXmlAttributeValue("/option_set2", "custom") = "1" Then
            If GetXmlAttributeValue("/option_set2", "name").StartsWith("{Custom}") Then

            Else
                SetXmlAttributeValue("/option_set2", "name", _
                                     "{Custom}" & GetXmlAttributeValue("/option_set2", "name"))
            End If
        End If
        If GetXmlAttributeValue("/option_set2", "name") = "0" Then SetXmlAttributeValue("/option_set2", "name", "")
        AppendNode("/option_set3", "")
        AppendAttributeNode("/option_set3", "custom", "0")
        AppendAttributeNode("/option_set3", "name", "")
        AppendAttributeNode("/option_set3", "exclude", "0")
        If GetXmlAttributeValue("/option_set3", "custom") = "1" Then
            If GetXmlAttributeValue("/option_set3", "name").StartsWith("{Custom}") Then

            Else
                SetXmlAttributeValue("/option_set3", "name", _
                                     "{Custom}" & GetXmlAttributeValue("/option_set3", "name"))
            End If
        End If
        If GetXmlAttributeValue("/option_set3", "name") = "0" Then SetXmlAttributeValue("/option_set3", "name", "")
        AppendNode("/option_set4", "")
        AppendAttributeNode("/option_set4", "custom", "0")
        AppendAttributeNode("/option_set4", "name", "")
        AppendAttributeNode("/option_set4", "exclude", "0")
        If GetXmlAttributeValue("/option_set4", "custom") = "1" Then
            If GetXmlAttributeValue("/option_set4", "name").StartsWith("{Custom}") Then

            Else
                SetXmlAttributeValue("/option_set4", "name", _
                                     "{Custom}" & GetXmlAttributeValue("/option_set4", "name"))
            End If
        End If
        If GetXmlAttributeValue("/option_set4", "name") = "0" Then SetXmlAttributeValue("/option_set4", "name", "")
        AppendNode("/UserKeys", "")
        AppendNode("/apply_shipping", "no")
        AppendNode("/shipping", "")
        AppendAttributeNode("/shipping", "peritem", "0")
        AppendAttributeNode("/shipping", "perweight", "0")
        AppendAttributeNode("/shipping", "enabled", "1")
        ' Adds a version element beside the root attribute. Being an append, an existing element
        ' keeps its old text.
        AppendNode("/version", CStr(SFXMLVERSION))

    End Sub

    ''' <summary>
    ''' Fills in category defaults, then updates the product files this category lists.
    ''' </summary>
    Friend Sub CheckCategory()
        AppendAttributeNode("/", "id", "")
        AppendAttributeNode("/", "name", "")
        AppendAttributeNode("/", "buynowlisted", "1")
        AppendAttributeNode("/", "active", "1")
        AppendAttributeNode("/", "altinc", "")
        AppendAttributeNode("/", "version", CStr(SFXMLVERSION))
        SetXmlAttributeValue("/", "version", CStr(SFXMLVERSION))
        AppendNode("/meta", "")
        AppendNode("/meta/title", "")
        AppendNode("/meta/description", "")
        AppendNode("/meta/keywords", "")
        AppendNode("/categories", "")
        AppendNode("/products", "")
        AppendNode("/hot_spot", "")
        AppendNode("/hot_spot/hotspot1", "")
        AppendNode("/hot_spot/hotspot2", "")
        AppendNode("/UserKeys", "")
        ' Runs last so that "/products" is sure to exist before its children are read.
        EnsureProductCategoryLink()
    End Sub
    ''' <summary>
    ''' A child lacking the attribute makes GetNamedItem return Nothing, and reading .Value then
    ''' throws. That exception is the signal to create the attribute with _attrValue. Existing
    ''' values are left alone.
    ''' </summary>
    Friend Sub AppendAttributeList(ByVal _nodePath As String, ByVal _attrName As String, ByVal _attrValue As String)
        Dim c As XmlNode
        Dim cRoot As XmlNode = XMLDOC.SelectSingleNode(NameNode & _nodePath)
        For Each c In XMLDOC.SelectSingleNode(NameNode & _nodePath).ChildNodes
            Dim _currentVal As String
            Try
                _currentVal = c.Attributes.GetNamedItem(_attrName).Value
            Catch ex As Exception
                Dim AttrNode As XmlAttribute = XMLDOC.CreateAttribute(_attrName)
                'set the text value for the new attribute node
                AttrNode.Value = _attrValue
                c.Attributes.Append(AttrNode)
                Save()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' The path starts with "/", so it is evaluated from the document root whatever the context
    ''' node. A missing node throws.
    ''' </summary>
    Friend Sub SetXmlNodeValue(ByVal _nodePath As String, ByVal _value As String)
        With XMLDOC.DocumentElement
            .SelectSingleNode(NameNode & _nodePath).InnerText = _value
        End With
    End Sub
    ''' <summary>
    ''' Returns the InnerText as Object, since no return type is declared; CheckProduct converts it
    ''' with CType.
    ''' </summary>
    Friend Function GetXMLNodeValue(ByVal _nodepath As String)
        Return XMLDOC.DocumentElement.SelectSingleNode(NameNode & _nodepath).InnerText
    End Function
    ''' <summary>
    ''' Throws when the node or the attribute is missing, so callers append both before reading.
    ''' </summary>
    Friend Function GetXmlAttributeValue(ByVal _nodePath As String, ByVal _attr As String) As String
        Return XMLDOC.DocumentElement.SelectSingleNode(NameNode & _nodePath).Attributes.GetNamedItem(_attr).Value
    End Function
    ''' <summary>
    ''' "/" means the root element itself, since NameNode followed by "/" would not select it.
    ''' Throws when the attribute is missing.
    ''' </summary>
    Friend Sub SetXmlAttributeValue(ByVal _nodePath As String, ByVal _attr As String, ByVal _value As String)
        Dim n As XmlNode
        If _nodePath = "/" Then
            n = XMLDOC.DocumentElement
        Else
            n = XMLDOC.SelectSingleNode(NameNode & _nodePath)
        End If
        n.Attributes.GetNamedItem(_attr).Value = _value
    End Sub
    ''' <summary>
    ''' Existence is tested by reading InnerText, which throws when SelectSingleNode found nothing;
    ''' only then is the element created with _initValue. The new name is the last segment and the
    ''' parent is the rest, so "/created/date" adds "date" under "/shop/created", and "/meta" adds
    ''' under the root itself. A missing parent throws from inside the Catch up to checkXML.
    ''' </summary>
    Friend Sub AppendNode(ByVal _OrigNodeName As String, ByVal _initValue As String)
        Dim n As XmlNode
        n = XMLDOC.SelectSingleNode(NameNode & _OrigNodeName)
        Try
            Dim _value As String
            _value = n.InnerText
        Catch ex As Exception
            Dim _NewNodeName As String = NameNode & _OrigNodeName
            _NewNodeName = _NewNodeName.Remove(0, _NewNodeName.LastIndexOf("/") + 1)
            'append the _newNodeName
            Dim create As XmlNode = XMLDOC.CreateElement(_NewNodeName)
            create.InnerText = _initValue
            'find the parent
            Dim _parentNode As String = NameNode & _OrigNodeName.Remove(_OrigNodeName.LastIndexOf("/"), _OrigNodeName.Length - _OrigNodeName.LastIndexOf("/"))
            n = XMLDOC.SelectSingleNode(_parentNode)
            n.AppendChild(create)
            Save()
        End Try
    End Sub
    ''' <summary>
    ''' Same detection as AppendNode: reading a missing attribute throws, and only then is it
    ''' created with _attrValue. An existing value is never changed.
    ''' </summary>
    Friend Sub AppendAttributeNode(ByVal _nodeName As String, ByVal _attrName As String, ByVal _attrValue As String)
        Dim c As XmlNode
        If _nodeName = "/" Then

            c = XMLDOC.DocumentElement
        Else
            c = XMLDOC.SelectSingleNode(NameNode & _nodeName)
        End If
        Try
            Dim attrValue As String
            attrValue = c.Attributes.GetNamedItem(_attrName).Value
        Catch ex As Exception
            Dim attr As XmlAttribute = XMLDOC.CreateAttribute(_attrName)
            attr.Value = _attrValue
            c.Attributes.Append(attr)
            Save()
        End Try

    End Sub
    Friend Function Save()
        Return True
    End Function
    ''' <summary>
    ''' Collects the "id" attribute of each child in document order. An empty node gives an empty
    ''' list, and a child without an id throws.
    ''' </summary>
    Friend Function GetListFromXml(ByVal _nodePath As String) As ArrayList
        Dim tmplist As New ArrayList
        For Each XMLNODE As XmlNode In XMLDOC.DocumentElement.SelectSingleNode(NameNode & _nodePath).ChildNodes
            tmplist.Add(XMLNODE.Attributes.GetNamedItem("id").Value)
        Next
        Return tmplist
    End Function

    ''' <summary>
    ''' The category id is Fileid without ".xml", e.g. "ca7.xml" gives "ca7". For each product id
    ''' listed under /products, the product is opened through ProductData from the shop folder as
    ''' productId &amp; ".xml", and the category id is added to its categories when absent.
    ''' </summary>
    Friend Function EnsureProductCategoryLink()
        Dim linked As Boolean = False
        Dim _NewProdData As ProductData
        Dim categories As ArrayList
        Dim productIds As ArrayList = GetListFromXml("/products")
        For Each productId As String In productIds
            linked = False
            _NewProdData = New ProductData(ShopPath & "\", productId & ".xml")
            categories = _NewProdData.GetCategories
            For Each c As String In categories
                If c = Fileid.Replace(".xml", "") Then
                    linked = True
                End If
            Next
            ' Only products missing the link are changed and saved; already-linked product files
            ' are not rewritten.
            If Not linked Then
                categories.Add(Fileid.Replace(".xml", ""))
                _NewProdData.SetCategories(categories)
                _NewProdData.Save()
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Loads the file separately and, when it starts with an XML declaration, changes its encoding
    ''' to "Unicode" and saves. XmlDocument.Save writes with the declared encoding, so the file
    ''' becomes UTF-16. Files without a declaration are left as they are.
    ''' </summary>
    Private Sub UNICODE(ByVal _filename As String)
        Dim doc As XmlDocument = New XmlDocument
        doc.Load(_filename)
        If doc.FirstChild.NodeType = XmlNodeType.XmlDeclaration Then
            Dim dec As XmlDeclaration = CType(doc.FirstChild, XmlDeclaration)
            If dec.Encoding = "Unicode" & Chr(34) & " Then" Then

            Else
                dec.Encoding = "Unicode"
                doc.Save(_filename)
            End If
        End If
        doc = Nothing
    End Sub
End Class
End Namespace
