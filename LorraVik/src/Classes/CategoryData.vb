' Holds one shop category that lives in its own XML file. The data covers the name, id, meta
' fields, the active and buy-now flags, ordered child-category and product id lists, two hotspot
' snippets, and user keys kept in a CategoryAdditionalClass. The constructors split a path into
' folder and file name, then call Load. Load runs the XML checker, reads the file and registers
' the instance as GoApplication.CategoryData. Edits go through setters and Add/Remove methods that
' store ids as bare file names without ".xml". Save writes those values back and repopulates the
' shop tree once Redrawtree has been called, and the shared Create writes a blank category file
' and links it into a parent file.
Option Strict Off

Imports System.Xml

Namespace Classes
Public Class CategoryData
    ''' <summary>
    ''' Folder of the category file; GetFileName(True) and Save join it to myFilename with no
    ''' separator, so it is expected to end with "\".
    ''' </summary>
    Private myPath As String = Nothing
    Private myFilename As String = Nothing
    Private name As String = Nothing
    Private id As String = Nothing
    Private keywords As String = ""
    Private meta_title As String = ""
    Private meta_description As String = ""
    Private category_description As String = ""
    Private hot_spot1 As String = Nothing
    Private hot_spot2 As String = Nothing
    ''' <summary>
    ''' Child category ids, held as file names without ".xml", in the order Save writes them;
    ''' Nothing until Load or a SetCategories call.
    ''' </summary>
    Private myCategories As ArrayList = Nothing
    ''' <summary>
    ''' Product ids in display order, kept in the same bare-file-name form as myCategories.
    ''' </summary>
    Private myProducts As ArrayList = Nothing
    Private buynowlisted As Boolean = False
    Private active As Boolean = False
    ''' <summary>
    ''' Copy of the name taken at the end of Load; later SetName calls do not change it.
    ''' </summary>
    Private _barname As String
    Private _DisplayPanel As CategoryPanel = Nothing
    ''' <summary>
    ''' Set by Redrawtree and read at the end of Save to decide whether the shop tree is rebuilt.
    ''' </summary>
    Private _forceTree As Boolean = False
    Private _altIncFile As String = ""

    ''' <summary>
    ''' Created only in Load, so every property that delegates to it needs a loaded instance.
    ''' </summary>
    Private UserKeys As CategoryAdditionalClass

    ''' <summary>
    ''' Image through UserFlag10 pass values straight to and from UserKeys with no conversion, so
    ''' they reach the file only when Save rebuilds the UserKeys element.
    ''' </summary>
    Overloads Friend Property Image() As String
        Get
            Return UserKeys.Image
        End Get
        Set(ByVal Value As String)
            UserKeys.Image = Value
        End Set
    End Property
    Overloads Friend Property AltImageText() As String
        Get
            Return UserKeys.AltImageText
        End Get
        Set(ByVal Value As String)
            UserKeys.AltImageText = Value
        End Set
    End Property
    Overloads Friend Property UserString1() As String
        Get
            Return UserKeys.UserString1
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString1 = Value
        End Set
    End Property
    Overloads Friend Property UserString2() As String
        Get
            Return UserKeys.UserString2
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString2 = Value
        End Set
    End Property
    Overloads Friend Property UserString3() As String
        Get
            Return UserKeys.UserString3
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString3 = Value
        End Set
    End Property
    Overloads Friend Property UserString4() As String
        Get
            Return UserKeys.UserString4
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString4 = Value
        End Set
    End Property
    Overloads Friend Property UserString5() As String
        Get
            Return UserKeys.UserString5
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString5 = Value
        End Set
    End Property
    Overloads Friend Property UserString6() As String
        Get
            Return UserKeys.UserString6
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString6 = Value
        End Set
    End Property
    Overloads Friend Property UserString7() As String
        Get
            Return UserKeys.UserString7
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString7 = Value
        End Set
    End Property
    Overloads Friend Property UserString8() As String
        Get
            Return UserKeys.UserString8
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString8 = Value
        End Set
    End Property
    Overloads Friend Property UserString9() As String
        Get
            Return UserKeys.UserString9
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString9 = Value
        End Set
    End Property
    Overloads Friend Property UserString10() As String
        Get
            Return UserKeys.UserString10
        End Get
        Set(ByVal Value As String)
            UserKeys.UserString10 = Value
        End Set
    End Property

    ''' <summary>
    ''' The ten numeric user keys are Decimal and, like the string keys, are stored only in
    ''' UserKeys.
    ''' </summary>
    Overloads Friend Property UserNumber1() As Decimal
        Get
            Return UserKeys.UserNumber1
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber1 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber2() As Decimal
        Get
            Return UserKeys.UserNumber2
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber2 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber3() As Decimal
        Get
            Return UserKeys.UserNumber3
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber3 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber4() As Decimal
        Get
            Return UserKeys.UserNumber4
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber4 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber5() As Decimal
        Get
            Return UserKeys.UserNumber5
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber5 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber6() As Decimal
        Get
            Return UserKeys.UserNumber6
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber6 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber7() As Decimal
        Get
            Return UserKeys.UserNumber7
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber7 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber8() As Decimal
        Get
            Return UserKeys.UserNumber8
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber8 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber9() As Decimal
        Get
            Return UserKeys.UserNumber9
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber9 = Value
        End Set
    End Property
    Overloads Friend Property UserNumber10() As Decimal
        Get
            Return UserKeys.UserNumber10
        End Get
        Set(ByVal Value As Decimal)
            UserKeys.UserNumber10 = Value
        End Set
    End Property

    ''' <summary>
    ''' The ten Boolean user keys follow the same pass-through pattern.
    ''' </summary>
    Overloads Friend Property UserFlag1() As Boolean
        Get
            Return UserKeys.UserFlag1
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag1 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag2() As Boolean
        Get
            Return UserKeys.UserFlag2
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag2 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag3() As Boolean
        Get
            Return UserKeys.UserFlag3
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag3 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag4() As Boolean
        Get
            Return UserKeys.UserFlag4
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag4 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag5() As Boolean
        Get
            Return UserKeys.UserFlag5
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag5 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag6() As Boolean
        Get
            Return UserKeys.UserFlag6
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag6 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag7() As Boolean
        Get
            Return UserKeys.UserFlag7
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag7 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag8() As Boolean
        Get
            Return UserKeys.UserFlag8
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag8 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag9() As Boolean
        Get
            Return UserKeys.UserFlag9
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag9 = Value
        End Set
    End Property
    Overloads Friend Property UserFlag10() As Boolean
        Get
            Return UserKeys.UserFlag10
        End Get
        Set(ByVal Value As Boolean)
            UserKeys.UserFlag10 = Value
        End Set
    End Property
    ''' <summary>
    ''' When no parent is stored, the getter derives one from the tree: it finds this category's
    ''' node by name and takes the file part of the parent node's Tag. It then upper-cases it and
    ''' strips ".XML", so a Tag of "C:\shop\MENS.xml" gives "MENS". The result is cached in
    ''' UserKeys; if no node is found it stays "" and the lookup runs again on the next read.
    ''' </summary>
    Overloads Friend Property ParentFile() As String
        Get
            If UserKeys.ParentFile = "" Then
                Dim theNode As TreeNode = GoApplication.FindNode(GetName())
                If Not theNode Is Nothing Then
                    UserKeys.ParentFile = theNode.Parent.Tag.ToString.Substring(theNode.Parent.Tag.ToString.LastIndexOf("\") + 1)
                    UserKeys.ParentFile = UserKeys.ParentFile.ToUpper.Replace(".XML", "")
                End If
            End If
            Return UserKeys.ParentFile
        End Get
        Set(ByVal Value As String)
            UserKeys.ParentFile = Value
        End Set
    End Property

    Overloads Friend Property IntroText() As String
        Get
            Return UserKeys.IntroText
        End Get
        Set(ByVal Value As String)
            UserKeys.IntroText = Value
        End Set
    End Property
    Overloads Friend Property AltIncFile() As String
        Get
            Return _altIncFile
        End Get
        Set(ByVal Value As String)
            _altIncFile = Value
        End Set
    End Property

    ''' <summary>
    ''' Only raises the flag; the tree is rebuilt at the end of the next Save, not here.
    ''' </summary>
    Friend Sub Redrawtree()
        _forceTree = True
    End Sub

    ''' <summary>
    ''' Clears the plain fields and drops the list and panel references; UserKeys, the tree node and
    ''' the active flag are not touched.
    ''' </summary>
    Friend Sub Dispose()
        myPath = Nothing
        myFilename = Nothing
        name = Nothing
        id = Nothing
        keywords = Nothing
        meta_title = Nothing
        meta_description = Nothing
        category_description = Nothing
        hot_spot1 = Nothing
        hot_spot2 = Nothing
        myCategories = Nothing
        myProducts = Nothing
        buynowlisted = Nothing
        _barname = Nothing
        _DisplayPanel = Nothing
    End Sub

    Friend Sub SetPanel(ByVal _Panel As CategoryPanel)
        _DisplayPanel = _Panel
    End Sub
    Friend Function GetPanel() As CategoryPanel
        Return _DisplayPanel
    End Function
    ''' <summary>
    ''' Tree node supplied by the caller through SetNode; nothing else in this class reads it.
    ''' </summary>
    Private _node As TreeNode
    Friend Sub SetNode(ByVal _treenode As TreeNode)
        _node = _treenode
    End Sub
    Friend Function GetNode() As TreeNode
        Return _node
    End Function
    ''' <summary>
    ''' An empty file name leaves the instance unloaded, with null lists and no UserKeys. Passing ""
    ''' to Load makes it read myPath &amp; "\" &amp; myFilename.
    ''' </summary>
    Friend Sub New(ByVal _filePath As String, ByVal _filename As String)
        If _filename <> "" Then
            If Not _filename.EndsWith(".xml") Then _filename = _filename & ".xml"
            SetFilename(_filename)
            SetFilePath(_filePath)
            Load("")
        End If
    End Sub
    ''' <summary>
    ''' Splits one full path at its last backslash: "C:\shop\cats\shirts" becomes
    ''' "C:\shop\cats\shirts.xml", with file name "shirts.xml" and path "C:\shop\cats\".
    ''' </summary>
    Friend Sub New(ByVal _shopPathAndFilename As String)
        If _shopPathAndFilename <> "" Then
            If Not _shopPathAndFilename.EndsWith(".xml") Then _shopPathAndFilename = _shopPathAndFilename & ".xml"
            SetFilename(_shopPathAndFilename.Remove(0, _shopPathAndFilename.LastIndexOf("\") + 1))
            SetFilePath(_shopPathAndFilename.Substring(0, _shopPathAndFilename.LastIndexOf("\")) & "\")
            Load("")
        End If
    End Sub

    ''' <summary>
    ''' An argument ending in ".xml" is checked as given; any other value is replaced by the loaded
    ''' category file. The check then runs XMLChecker.checkXML with both flags False.
    ''' </summary>
    Friend Sub Checkversion(_filename As String)
        If _filename.EndsWith(".xml") Then
            'do nothing
        Else
            _filename = myPath & "\" & myFilename
        End If
        Dim theCheck As New XMLChecker
        theCheck.checkXML(_filename, False, False)
    End Sub
    ''' <summary>
    ''' The checker runs before XmlDocument.Load so the file is checked before it is parsed. An
    ''' empty argument means the file named by myPath and myFilename.
    ''' </summary>
    Friend Sub Load(ByVal _filename As String)
        Dim xmldoc As New XmlDocument
        If _filename = "" Then
            Checkversion(myPath & "\" & myFilename)
            xmldoc.Load(myPath & "\" & myFilename)
        Else
            Checkversion(_filename)
            xmldoc.Load(_filename)
        End If
        Dim rootnode As XmlNode = xmldoc.DocumentElement
        ' The name, buynowlisted, active and id attributes are read without a guard. GetNamedItem
        ' returns Nothing for a missing attribute, so a file lacking any of these makes Load
        ' throw.
        SetName(ShopHelper.parseInCurrencySymbols(rootnode.Attributes.GetNamedItem("name").Value))

        ' altinc is optional; when the attribute is absent, reading Value throws and AltIncFile
        ' becomes "".
        Try
            AltIncFile = rootnode.Attributes.GetNamedItem("altinc").Value
        Catch ex As Exception
            AltIncFile = ""
        End Try

        ' If a meta element is missing, the catch appends empty meta nodes to this in-memory
        ' document only, which is never saved. Fields not reached before the failure keep their
        ' earlier values, "" for a fresh instance. Save later creates any missing meta elements in
        ' the file.
        Try
            SetMetaTitle(ShopHelper.parseInCurrencySymbols(rootnode.SelectSingleNode("/category/meta/title").InnerText))
            SetMetadescription(ShopHelper.parseInCurrencySymbols(rootnode.SelectSingleNode("/category/meta/description").InnerText))
            SetKeywords(ShopHelper.parseInCurrencySymbols(rootnode.SelectSingleNode("/category/meta/keywords").InnerText))
        Catch ex As Exception
            GetXml.AppendNode(xmldoc, "/category/meta", "")
            GetXml.AppendNode(xmldoc, "/category/meta/title", "")
            GetXml.AppendNode(xmldoc, "/category/meta/description", "")
            GetXml.AppendNode(xmldoc, "/category/meta/keywords", "")
        End Try
        ' Only the exact text "1" counts as true. SetActive(False) also calls Redrawtree, so
        ' loading an inactive category makes the next Save repopulate the tree.
        SetBuyNow(rootnode.Attributes.GetNamedItem("buynowlisted").Value.Equals("1"))
        SetActive(rootnode.Attributes.GetNamedItem("active").Value.Equals("1"))
        SetID(rootnode.Attributes.GetNamedItem("id").Value)

        ' Every child of the categories and products elements must carry an id attribute, or
        ' SetCategories/SetProducts throws.
        SetCategories(rootnode.SelectSingleNode("categories"))
        SetProducts(rootnode.SelectSingleNode("products"))
        ' Hotspot text passes through parseInImagePath here; Save applies parseOutImagePath before
        ' writing it back.
        SetHotspot1(HTMLImageParse.parseInImagePath((rootnode.SelectSingleNode("hot_spot").SelectSingleNode("hotspot1").InnerText)))
        SetHotspot2(HTMLImageParse.parseInImagePath((xmldoc.DocumentElement.SelectSingleNode("hot_spot").SelectSingleNode("hotspot2").InnerText)))

        ' The UserKeys element may be absent, in which case Nothing is handed to
        ' CategoryAdditionalClass together with the document and file name.
        Dim myKeysNode As XmlNode = rootnode.SelectSingleNode("UserKeys")
        UserKeys = New CategoryAdditionalClass(myKeysNode, xmldoc, myFilename)
        ' Snapshot taken after SetName, so GetBarName keeps the loaded name even after renaming.
        _barname = GetName()
        ' Registers this instance as the application's current category each time Load runs.
        GoApplication.CategoryData = Me
    End Sub

    ''' <summary>
    ''' Save reloads the file from disk and overwrites only the fields this class manages, so any
    ''' other elements and attributes in the file survive. The altinc attribute and the three meta
    ''' elements, which Create writes, are added here when the file lacks them.
    ''' </summary>
    Friend Sub Save()
        Dim xmldoc As XmlDocument
        Dim hotspotFragment As XmlDocumentFragment
        Dim node As XmlNode = Nothing, subnode As XmlAttribute = Nothing
        xmldoc = New XmlDocument
        xmldoc.Load(myPath & "\" & myFilename)
        Dim rootnode As XmlNode = xmldoc.DocumentElement
        ' GetName has turned every double quote into two apostrophes, so that form is what reaches
        ' the file.
        rootnode.Attributes.GetNamedItem("name").Value = GetName()
        ' SetAttribute creates altinc when missing and overwrites it otherwise.
        CType(rootnode, XmlElement).SetAttribute("altinc", AltIncFile)
        ' The element checks run in this order so that meta exists before its three children are
        ' looked up and appended.
        If rootnode.SelectSingleNode("/category/meta") Is Nothing Then rootnode.AppendChild(xmldoc.CreateElement("meta"))
        For Each metaName As String In New String() {"title", "description", "keywords"}
            If rootnode.SelectSingleNode("/category/meta/" & metaName) Is Nothing Then rootnode.SelectSingleNode("/category/meta").AppendChild(xmldoc.CreateElement(metaName))
        Next
        rootnode.SelectSingleNode("/category/meta/title").InnerText = GetMetaTitle()
        rootnode.SelectSingleNode("/category/meta/description").InnerText = GetMetadescription()
        rootnode.SelectSingleNode("/category/meta/keywords").InnerText = GetKeywords()

        ' Flags are written as "1" or "0", which matches the comparison Load makes when reading
        ' them back.
        If GetBuyNow() Then
            rootnode.Attributes.GetNamedItem("buynowlisted").Value = "1"
        Else
            rootnode.Attributes.GetNamedItem("buynowlisted").Value = "0"
        End If

        If GetActive() Then
            rootnode.Attributes.GetNamedItem("active").Value = "1"
        Else
            rootnode.Attributes.GetNamedItem("active").Value = "0"
        End If

        'Add Categories
        Dim catId As String
        ' XmlElement.RemoveAll drops attributes as well as children, so the categories element is
        ' left bare and then refilled in list order.
        rootnode.SelectSingleNode("categories").RemoveAll()
        For Each catId In myCategories
            node = xmldoc.CreateElement("category")
            subnode = xmldoc.CreateAttribute("id")
            subnode.Value = catId
            node.Attributes.Append(subnode)
            rootnode.SelectSingleNode("categories").AppendChild(node)
        Next

        'add products
        Dim productId As String
        ' Same rebuild for products: the file order always follows the in-memory list order.
        rootnode.SelectSingleNode("products").RemoveAll()
        For Each productId In myProducts
            node = xmldoc.CreateElement("product")
            subnode = xmldoc.CreateAttribute("id")
            subnode.Value = productId
            node.Attributes.Append(subnode)
            rootnode.SelectSingleNode("products").AppendChild(node)
        Next

        hotspotFragment = xmldoc.CreateDocumentFragment
        ' The CDATA sections let hotspot HTML go in without escaping, and the line breaks and
        ' spaces keep the indentation of the surrounding file.
        hotspotFragment.InnerXml = "<hotspot1><![CDATA[" & HTMLImageParse.parseOutImagePath(GetHotspot1()) & "]]></hotspot1>" & vbCrLf & " <hotspot2><![CDATA[" & HTMLImageParse.parseOutImagePath(GetHotspot2()) & "]]></hotspot2>" & vbCrLf & " "
        ' Any existing hotspot children are removed before the fragment is appended, so each Save
        ' leaves exactly the two hotspot elements.
        rootnode.SelectSingleNode("hot_spot").RemoveAll()
        rootnode.SelectSingleNode("hot_spot").AppendChild(hotspotFragment)

        ' With no UserKeys element, SelectSingleNode returns Nothing and RemoveChild throws; the
        ' catch makes that case a no-op.
        Try
            rootnode.RemoveChild(rootnode.SelectSingleNode("UserKeys"))
        Catch ex As Exception
            'There was no UserKeys Node
        End Try
        ' UserKeys fills the fresh element from its current values, and the element is appended as
        ' the last child of category.
        node = xmldoc.CreateElement("UserKeys")
        UserKeys.rebuildNode(node, xmldoc)
        xmldoc.SelectSingleNode("category").AppendChild(node)

        ' The path is myPath & myFilename joined directly, the same form GetFileName(True)
        ' returns.
        xmldoc.Save(myPath & myFilename)
        xmldoc = Nothing

        ' The flag is not cleared here, so after one Redrawtree call every later Save on this
        ' instance repopulates the tree.
        If _forceTree Then
            GoApplication.RepopulateShopTree()
        End If
    End Sub

    ''' <summary>
    ''' Writes a new category file with defaults: buynowlisted and active "1", empty altinc, and
    ''' empty meta, list, hotspot and UserKeys elements. It then adds the new id to the parent
    ''' file's categories.
    ''' </summary>
    Overloads Friend Shared Sub Create(ByVal _parentFilename As String, ByVal _newFilename As String, ByVal _catName As String)
        ' A Nothing encoding makes XmlTextWriter write UTF-8 and leave the encoding out of the XML
        ' declaration.
        Dim myWriter As New XmlTextWriter(_newFilename, Nothing)
        myWriter.Indentation = 4
        myWriter.Formatting = Xml.Formatting.Indented

        myWriter.WriteStartDocument()

        myWriter.WriteStartElement("category")
        ' The id is the file name minus its last four characters: "C:\shop\cats\shirts.xml" gives
        ' "shirts.xml" and then "shirts".
        Dim _catId As String = _newFilename
        _catId = _catId.Remove(0, _catId.LastIndexOf("\") + 1)
        _catId = _catId.Remove(_catId.Length - 4, 4)
        myWriter.WriteAttributeString("id", _catId)
        myWriter.WriteAttributeString("name", _catName)
        myWriter.WriteAttributeString("buynowlisted", "1")
        myWriter.WriteAttributeString("active", "1")
        myWriter.WriteAttributeString("altinc", "")

        myWriter.WriteStartElement("meta")

        myWriter.WriteStartElement("title")
        myWriter.WriteEndElement()
        myWriter.WriteStartElement("description")
        myWriter.WriteEndElement()
        myWriter.WriteStartElement("keywords")
        myWriter.WriteEndElement()

        myWriter.WriteEndElement()

        myWriter.WriteStartElement("categories")
        myWriter.WriteEndElement()

        myWriter.WriteStartElement("products")
        myWriter.WriteEndElement()

        myWriter.WriteStartElement("hot_spot")

        myWriter.WriteStartElement("hotspot1")
        myWriter.WriteEndElement()
        myWriter.WriteStartElement("hotspot2")
        myWriter.WriteEndElement()
        myWriter.WriteEndElement() 'end hot_spot

        myWriter.WriteStartElement("UserKeys")
        myWriter.WriteEndElement()

        myWriter.WriteEndElement() 'root node end element
        myWriter.WriteEndDocument()
        myWriter.Flush()

        ' The writer is closed so the new file is complete on disk before the following steps work
        ' on it.
        myWriter.Close()

        'now add the correct encoding
        ShopHelper.addEncoding(_newFilename)

        'now add this category to the parent
        Dim myParentXml As New XmlDocument
        ' The parent must be a category file with a categories element whose children all carry an
        ' id attribute.
        myParentXml.Load(_parentFilename)
        Dim rootnode As XmlNode = myParentXml.DocumentElement
        Dim newnode As XmlNode = myParentXml.CreateElement("category")
        Dim idatt As XmlAttribute = myParentXml.CreateAttribute("id")
        Dim newCatId As String = _newFilename
        newCatId = newCatId.Remove(0, newCatId.LastIndexOf("\") + 1)
        idatt.Value = newCatId.Remove(newCatId.Length - 4, 4)
        newnode.Attributes.Append(idatt)
        ' Each existing child id is compared with the new one, so a category already listed is not
        ' added twice. The parent file is saved in both cases.
        Dim foundit As Boolean = False
        For Each thisFileNode As XmlNode In rootnode.SelectSingleNode("categories").ChildNodes
            If thisFileNode.Attributes.GetNamedItem("id").Value.Equals(idatt.Value) Then
                foundit = True
            End If
        Next
        If Not foundit Then
            rootnode.SelectSingleNode("categories").AppendChild(newnode)
        End If
        myParentXml.Save(_parentFilename)
        myParentXml = Nothing
    End Sub


    ''' <summary>
    ''' Double quotes become two apostrophes, so a name like 12" Pizza is stored as 12'' Pizza.
    ''' </summary>
    Friend Sub SetName(ByVal _name As String)
        name = _name.Replace(ControlChars.Quote, "''")
    End Sub
    Friend Function GetName() As String
        Return name.Replace(ControlChars.Quote, "''")
    End Function
    ''' <summary>
    ''' Public wrappers over the Friend getters and setters, so setter rules such as quote
    ''' replacement and the redraw on deactivation apply through them too.
    ''' </summary>
    Public Overloads Property IEName() As String
        Get
            Return GetName()
        End Get
        Set(ByVal _name As String)
            SetName(_name)
        End Set
    End Property

    ''' <summary>
    ''' Returns the name captured at Load, not the current name.
    ''' </summary>
    Friend Function GetBarName() As String
        Return _barname
    End Function

    Friend Function GetKeywords() As String
        Return keywords
    End Function

    Friend Sub SetKeywords(ByVal _keywords As String)
        keywords = _keywords
    End Sub

    Public Overloads Property IEKeywords() As String
        Get
            Return GetKeywords()
        End Get
        Set(ByVal _keywords As String)
            SetKeywords(_keywords)
        End Set
    End Property

    Friend Function GetMetaTitle() As String
        Return meta_title
    End Function

    Friend Sub SetMetaTitle(ByVal _title As String)
        meta_title = _title
    End Sub

    Public Overloads Property IEMetaTitle() As String
        Get
            Return GetMetaTitle()
        End Get
        Set(ByVal _metatitle As String)
            SetMetaTitle(_metatitle)
        End Set
    End Property

    Friend Function GetMetadescription() As String
        Return meta_description
    End Function

    Friend Sub SetMetadescription(ByVal _desc As String)
        meta_description = _desc
    End Sub

    Public Overloads Property IEMetadescription() As String
        Get
            Return GetMetadescription()
        End Get
        Set(ByVal _metadescription As String)
            SetMetadescription(_metadescription)
        End Set
    End Property

    ''' <summary>
    ''' The description is stored in UserKeys, not in category_description, and gets the same
    ''' quote-to-apostrophes replacement on both read and write.
    ''' </summary>
    Friend Function GetDescription() As String
        Return UserKeys.Description.Replace(ControlChars.Quote, "''")
    End Function
    Friend Sub SetDescription(ByVal _inDescription As String)
        UserKeys.Description = _inDescription.Replace(ControlChars.Quote, "''")
    End Sub

    Public Overloads Property IEDescription() As String
        Get
            Return GetDescription()
        End Get
        Set(ByVal _des As String)
            SetDescription(_des)
        End Set
    End Property


    Friend Sub SetBuyNow(ByVal _buyNow As Boolean)
        buynowlisted = _buyNow
    End Sub
    Friend Function GetBuyNow() As Boolean
        Return buynowlisted
    End Function
    Public Overloads Property IEBuyNow() As Boolean
        Get
            Return GetBuyNow()
        End Get
        Set(ByVal _bm As Boolean)
            SetBuyNow(_bm)
        End Set
    End Property

    ''' <summary>
    ''' Only deactivation requests a tree rebuild; setting True leaves the flag as it was.
    ''' </summary>
    Friend Sub SetActive(ByVal _active As Boolean)
        active = _active
        If _active = False Then
            Redrawtree()
        End If
    End Sub
    Friend Function GetActive() As Boolean
        Return active
    End Function
    Public Overloads Property IEActive() As Boolean
        Get
            Return GetActive()
        End Get
        Set(ByVal _active As Boolean)
            SetActive(_active)
        End Set
    End Property


    Friend Sub SetID(ByVal _id As String)
        id = _id
    End Sub
    Friend Function GetID() As String
        Return id
    End Function
    ''' <summary>
    ''' Derived from the file name rather than the id attribute: "shirts.xml" gives "SHIRTS".
    ''' </summary>
    Friend Function GetUniqueID() As String
        Return GetFileName(False).ToUpper.Replace(".XML", "")
    End Function
    Public Overloads Property IEID() As String
        Get
            Return GetID()
        End Get
        Set(ByVal _prodid As String)
            SetID(_prodid)
        End Set
    End Property

    ''' <summary>
    ''' Builds a fresh list from the XML, keeping document order.
    ''' </summary>
    Friend Sub SetCategories(ByVal _catNode As XmlNode)
        myCategories = New ArrayList
        Dim thecategory As XmlNode
        For Each thecategory In _catNode.ChildNodes
            myCategories.Add(thecategory.Attributes.GetNamedItem("id").Value)
        Next
    End Sub
    ''' <summary>
    ''' Normalises each entry in place, so the caller's list is changed and is kept as the stored
    ''' list. "C:\shop\cats\shirts.xml" becomes "shirts"; the ".xml" match is case-sensitive.
    ''' </summary>
    Friend Sub SetCategories(ByVal _categories As ArrayList)
        Dim i As Integer = 0
        While i < _categories.Count
            Dim category As String = _categories(i).ToString
            If category.IndexOf("\") <> -1 Then
                category = category.Remove(0, category.LastIndexOf("\") + 1)
            End If
            If category.EndsWith(".xml") Then
                category = category.Replace(".xml", "")
            End If
            _categories(i) = category
            i += 1
        End While
        myCategories = _categories
    End Sub
    Friend Function GetCategories() As ArrayList
        Return myCategories
    End Function

    ''' <summary>
    ''' Doubled backslashes are collapsed before the file part is taken, and every entry equal to
    ''' that id is dropped. Nothing is written unless the overload with _save is used.
    ''' </summary>
    Friend Sub RemoveCategory(_catFile As String)
        Dim newFilename As String = _catFile.Replace("\\", "\")
        newFilename = newFilename.Remove(0, newFilename.LastIndexOf("\") + 1)
        newFilename = newFilename.Replace(".xml", "")
        Dim tempCats As New ArrayList
        For Each category As String In GetCategories()
            If category <> newFilename Then
                tempCats.Add(category)
            End If
        Next
        SetCategories(tempCats)
    End Sub
    Friend Sub RemoveCategory(_catFile As String, _save As Boolean)
        RemoveCategory(_catFile)
        If _save Then
            Save()
        End If
    End Sub

    ''' <summary>
    ''' Positions count from 1. For a list [a,b,c], adding x at 2 gives [a,x,b,c]. An existing x is
    ''' skipped where it was, so it moves to the new place. A position below 1 or beyond the list
    ''' length appends x at the end.
    ''' </summary>
    Friend Sub AddCategory(_catFile As String, position As Integer)
        Dim newFilename As String = _catFile.Replace("\\", "\")
        newFilename = newFilename.Remove(0, newFilename.LastIndexOf("\") + 1)
        newFilename = newFilename.Replace(".xml", "")
        'add category
        Dim tempCats As New ArrayList
        Dim currentCount As Integer = 1 'they start at position one
        Dim inserted As Boolean = False

        For Each category As String In GetCategories()
            If currentCount = position Then
                tempCats.Add(newFilename)
                inserted = True
            End If
            If category <> newFilename Then
                tempCats.Add(category)
            End If
            currentCount = currentCount + 1
        Next
        If Not inserted Then
            tempCats.Add(newFilename)
        End If
        SetCategories(tempCats)
    End Sub
    Friend Sub AddCategory(_catFile As String, position As Integer, _save As Boolean)
        AddCategory(_catFile, position)
        If _save Then
            Save()
        End If
    End Sub

    Friend Sub SetProducts(ByVal _prodNode As XmlNode)
        myProducts = New ArrayList
        Dim theProduct As XmlNode
        For Each theProduct In _prodNode.ChildNodes
            myProducts.Add(theProduct.Attributes.GetNamedItem("id").Value)
        Next
    End Sub
    Friend Sub SetProducts(ByVal _products As ArrayList)
        myProducts = _products
    End Sub

    ''' <summary>
    ''' Same positional insert as AddCategory for the product list. The product side is then told
    ''' about this category, using the category's full path and position -1.
    ''' </summary>
    Friend Sub AddProduct(_ProductXML As String, position As Integer)
        Dim newProdFilename As String = _ProductXML.Replace("\\", "\")
        newProdFilename = newProdFilename.Remove(0, newProdFilename.LastIndexOf("\") + 1)
        newProdFilename = newProdFilename.Replace(".xml", "")

        'add product for this category
        Dim tempProds As New ArrayList
        Dim currentProdCount As Integer = 1 'they start at position one
        Dim inserted As Boolean = False
        For Each productId As String In GetProducts()
            If currentProdCount = position Then
                tempProds.Add(newProdFilename)
                inserted = True
            End If
            If productId <> newProdFilename Then
                tempProds.Add(productId)
            End If
            currentProdCount = currentProdCount + 1
        Next
        If Not inserted Then
            tempProds.Add(newProdFilename)
        End If
        SetProducts(tempProds)

        'add category to the product
        Dim myProductData As ProductData = GoProducts.GetProduct(_ProductXML)
        myProductData.AddCategory(GetFileName(True), -1)
    End Sub

    Friend Sub AddProduct(_ProductXML As String, position As Integer, _save As Boolean)
        AddProduct(_ProductXML, position)
        If _save Then
            Save()
        End If
    End Sub

    ''' <summary>
    ''' Removes every matching product id, then asks the product's ProductData to drop this category
    ''' by its full path.
    ''' </summary>
    Friend Sub RemoveProduct(_prodFile As String)
        Dim newProdFilename As String = _prodFile.Replace("\\", "\")
        newProdFilename = newProdFilename.Remove(0, newProdFilename.LastIndexOf("\") + 1)
        newProdFilename = newProdFilename.Replace(".xml", "")
        'remove product
        Dim tempProds As New ArrayList
        For Each productId As String In GetProducts()
            If productId <> newProdFilename Then
                tempProds.Add(productId)
            End If
        Next
        SetProducts(tempProds)
        'remove category from the product
        Dim prodAvail As Boolean = GoProducts.IsAvailable(_prodFile)
        Dim myProductData As ProductData = GoProducts.GetProduct(_prodFile)
        myProductData.RemoveCategory(GetFileName(True))
    End Sub
    Friend Sub RemoveProduct(_prodFile As String, _save As Boolean)
        RemoveProduct(_prodFile)
        If _save Then
            Save()
        End If
    End Sub

    ''' <summary>
    ''' Returns the live list, so changes a caller makes to it go straight into this category and
    ''' into the next Save.
    ''' </summary>
    Friend Function GetProducts() As ArrayList
        Return myProducts
    End Function

    Friend Sub SetHotspot1(ByVal _value As String)
        hot_spot1 = _value
    End Sub
    Friend Function GetHotspot1() As String
        Return hot_spot1
    End Function
    Public Overloads Property IEHotspot1() As String
        Get
            Return GetHotspot1()
        End Get
        Set(ByVal _hs1 As String)
            SetHotspot1(_hs1)
        End Set
    End Property

    Friend Sub SetHotspot2(ByVal _value As String)
        hot_spot2 = _value
    End Sub
    Friend Function GetHotspot2() As String
        Return hot_spot2
    End Function
    Public Overloads Property IEHotspot2() As String
        Get
            Return GetHotspot2()
        End Get
        Set(ByVal _hs2 As String)
            SetHotspot2(_hs2)
        End Set
    End Property

    Friend Sub SetFilename(ByVal _filename As String)
        myFilename = _filename
    End Sub
    ''' <summary>
    ''' With _withPath the folder and file name are joined directly, which relies on myPath ending
    ''' with "\".
    ''' </summary>
    Friend Function GetFileName(_withPath As Boolean) As String
        If _withPath Then
            Return myPath & myFilename
        Else
            Return myFilename
        End If
    End Function
    Friend Sub SetFilePath(ByVal _path As String)
        myPath = _path
    End Sub
    Friend Function GetFilePath() As String
        Return myPath
    End Function
End Class
End Namespace
