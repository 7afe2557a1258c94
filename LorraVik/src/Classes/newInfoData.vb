' Creates a new product file filled with default, mostly empty elements, then registers the
' product in its parent category file. The product id and the parent id both come from file names,
' with the folder and the last four characters removed. The new file is written with
' XmlTextWriter, passed to ShopHelper.addEncoding, then loaded and saved once through XmlDocument.
' Next the parent file is loaded and gets a product element with the new id in its products list,
' unless an element with that id is already there. The parent file is then saved.
Imports System.Xml
Imports System.IO

Namespace Classes

    Public Class newInfoData
        ''' <summary>
        ''' Written as the content of default_qauntity in each new file.
        ''' </summary>
        Private Shared DEF_QUANTITY As Integer = 1

        ''' <summary>
        ''' Written into the version element of each new file.
        ''' </summary>
        Private Shared XML_CURRENT_VERSION As String = "2.1"
        Friend Shared Sub Create(ByVal _fileName As String, ByVal _prodName As String, ByVal _parentFilename As String)

            ' For "C:\shop\p12.xml" this first gives "p12.xml" and then "p12". At least four
            ' characters must follow the last backslash, or Remove throws.
            Dim workingFileInfoBlockName As String = _fileName.Remove(0, _fileName.LastIndexOf("\") + 1)
            workingFileInfoBlockName = workingFileInfoBlockName.Remove(workingFileInfoBlockName.Length - 4, 4)

            Dim _parentId As String
            _parentId = _parentFilename.Remove(0, _parentFilename.LastIndexOf("\") + 1)
            _parentId = _parentId.Remove(_parentId.Length - 4, 4)
            ' A Nothing encoding makes the writer use UTF-8 and leave the encoding out of the XML
            ' declaration. Any existing file at this path is overwritten.
            Dim strWriter As New Xml.XmlTextWriter(_fileName, Nothing)
            strWriter.Indentation = 4
            strWriter.Formatting = Xml.Formatting.Indented

            strWriter.WriteStartDocument() 'Open Document

            strWriter.WriteStartElement("info") 'open product
            ' This id, together with the category id written under categories, ties the product
            ' file to its parent.
            strWriter.WriteAttributeString("id", workingFileInfoBlockName) 'Add id attributes

            strWriter.WriteAttributeString("name", _prodName)
            strWriter.WriteAttributeString("active", "1")
            strWriter.WriteAttributeString("altinc", "")
            strWriter.WriteAttributeString("altcatinc", "")
            strWriter.WriteAttributeString("altcatclass", "")

            '*12/23/05
            strWriter.WriteStartElement("product_name_caption")
            strWriter.WriteEndElement()
            '**

            strWriter.WriteRaw("<price taxname=" & Chr(34) & Chr(34) & " tax=" & Chr(34) & "0" & Chr(34) & ">0</price>")

            strWriter.WriteStartElement("price_caption")
            strWriter.WriteEndElement()


            strWriter.WriteStartElement("meta")
            strWriter.WriteStartElement("title")
            strWriter.WriteEndElement()
            strWriter.WriteStartElement("description")
            strWriter.WriteEndElement()
            strWriter.WriteStartElement("keywords")
            strWriter.WriteEndElement()
            strWriter.WriteEndElement()


            strWriter.WriteStartElement("shopkeeper_id")
            strWriter.WriteEndElement()

            '*12/9/05
            strWriter.WriteStartElement("short_description")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("short_desc_caption")
            strWriter.WriteEndElement()
            '**

            strWriter.WriteStartElement("description")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("description_caption")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("tax_exempt")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("tax_exempt_caption") '*1/03/06
            strWriter.WriteEndElement() '*


            strWriter.WriteStartElement("out_of_stock")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("out_of_stock_caption")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("default_qauntity")
            ' WriteRaw puts the number in as plain text, with no escaping.
            strWriter.WriteRaw(DEF_QUANTITY.ToString)
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("default_qauntity_caption")
            strWriter.WriteEndElement()

            ' Every image attribute starts empty except thumbaspect, which is "X".
            strWriter.WriteStartElement("image")
            strWriter.WriteAttributeString("file", "")
            strWriter.WriteAttributeString("alt", "")
            strWriter.WriteAttributeString("thumbx", "")
            strWriter.WriteAttributeString("thumby", "")
            strWriter.WriteAttributeString("thumbaspect", "X")
            strWriter.WriteEndElement()


            '*1/03/06
            'templates
            strWriter.WriteStartElement("template")
            strWriter.WriteEndElement()
            '*

            'added hotspots in
            strWriter.WriteStartElement("hot_spot")

            ' The single raw space gives each hotspot element a full end tag instead of the
            ' self-closing form the other empty elements get.
            strWriter.WriteStartElement("hotspot1")
            strWriter.WriteRaw(" ")
            strWriter.WriteEndElement()
            strWriter.WriteStartElement("hotspot2")
            strWriter.WriteRaw(" ")
            strWriter.WriteEndElement()
            strWriter.WriteStartElement("hotspot3")
            strWriter.WriteRaw(" ")
            strWriter.WriteEndElement()
            strWriter.WriteEndElement()

            'categories

            strWriter.WriteStartElement("categories")
            ' The parent id is written raw and unescaped, so it must contain no quotes or markup
            ' characters for the file to stay well formed.
            strWriter.WriteRaw("<category id=" & Chr(34) & _parentId & Chr(34) & " />")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("linked_products")
            strWriter.WriteEndElement() '*

            '* moved down
            strWriter.WriteStartElement("special_offer")
            strWriter.WriteEndElement()

            '* added 12/19/05
            strWriter.WriteStartElement("remove_date")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("remove_date_value")
            strWriter.WriteEndElement()
            '**

            strWriter.WriteStartElement("option_set1")
            ' Each of the four option sets starts with custom and exclude off and the name "0",
            ' which OptionDetails reads as a plain, included set named "0".
            strWriter.WriteAttributeString("custom", "0")
            strWriter.WriteAttributeString("name", "0")
            strWriter.WriteAttributeString("exclude", "0")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("option_set2")
            strWriter.WriteAttributeString("custom", "0")
            strWriter.WriteAttributeString("name", "0")
            strWriter.WriteAttributeString("exclude", "0")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("option_set3")
            strWriter.WriteAttributeString("custom", "0")
            strWriter.WriteAttributeString("name", "0")
            strWriter.WriteAttributeString("exclude", "0")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("option_set4")
            strWriter.WriteAttributeString("custom", "0")
            strWriter.WriteAttributeString("name", "0")
            strWriter.WriteAttributeString("exclude", "0")
            strWriter.WriteEndElement()

            '* 3/28/2006
            strWriter.WriteStartElement("UserKeys")
            strWriter.WriteEndElement()


            '**

            strWriter.WriteStartElement("apply_shipping")
            strWriter.WriteEndElement() '* move down

            strWriter.WriteStartElement("shipping")
            ' New products start with shipping enabled and both per-item and per-weight values at
            ' 0.
            strWriter.WriteAttributeString("peritem", "0")
            strWriter.WriteAttributeString("perweight", "0")
            strWriter.WriteAttributeString("enabled", "1")
            strWriter.WriteEndElement()

            strWriter.WriteStartElement("version")
            strWriter.WriteRaw(XML_CURRENT_VERSION)
            strWriter.WriteEndElement()

            ' Closes the info root element opened at the start.
            strWriter.WriteEndElement()
            strWriter.WriteEndDocument()

            strWriter.Flush()
            strWriter.Close()
            strWriter = Nothing


            ' The writer is closed first because addEncoding and the load below reopen the file by
            ' its path.
            ShopHelper.addEncoding(_fileName)
            Dim serverDoc As New Xml.XmlDocument
            ' Loading and saving once rewrites the file through XmlDocument after addEncoding has
            ' run.
            serverDoc.Load(_fileName)
            serverDoc.Save(_fileName)


            serverDoc = New Xml.XmlDocument
            ' The parent file must exist, and its root must have a products child; otherwise
            ' SelectSingleNode returns Nothing and the loop below throws.
            serverDoc.Load(_parentFilename)
            Dim serverRoot As Xml.XmlNode 'THIS WILL BE THE root node

            serverRoot = serverDoc.DocumentElement
            Dim newProductNode As Xml.XmlNode
            Dim newProductAttribute As Xml.XmlAttribute
            newProductNode = serverDoc.CreateElement("product")
            newProductAttribute = serverDoc.CreateAttribute("id")
            ' Recomputes the same id as workingFileInfoBlockName, by the same
            ' strip-folder-and-last-four-characters rule.
            Dim strTempString As String = _fileName
            strTempString = strTempString.Remove(0, strTempString.LastIndexOf("\") + 1)
            newProductAttribute.Value = strTempString.Remove(strTempString.Length - 4, 4)
            newProductNode.Attributes.Append(newProductAttribute)
            Dim AddedAlready As Boolean
            AddedAlready = False
            For Each productNode As Xml.XmlNode In serverRoot.SelectSingleNode("products").ChildNodes

                ' Every child of products must carry an id attribute, or GetNamedItem returns
                ' Nothing and .Value throws. The comparison is exact and case-sensitive.
                If productNode.Attributes.GetNamedItem("id").Value.Equals(newProductAttribute.Value) Then
                    AddedAlready = True
                End If

            Next

            ' Calling Create twice for the same file rewrites the product file but adds no second
            ' product entry to the parent.
            If Not AddedAlready Then
                serverRoot.SelectSingleNode("products").AppendChild(newProductNode)
            End If

            serverDoc.Save(_parentFilename)
            serverDoc = Nothing
        End Sub

    End Class
End Namespace
