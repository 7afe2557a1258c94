' Holds one product's record from its XML file. The constructors work out the file name and call
' Load, which passes the file to XMLChecker, adds a few missing nodes and then copies the file
' into private fields. The editor changes those fields through the getters and setters. Save loads
' the file again, writes the fields back into the matching nodes and saves it. Option sets live as
' OptionDetails objects in OptionsList, and the extra user fields live in a ProductAdditionalClass
' built from the UserKeys node; Save rebuilds both nodes from those objects. Create is shared: it
' writes a new product file and lists it in a parent category file, and Load must succeed before
' any option or UserKeys member is used.
Imports LorraVik.Classes
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.IO
Imports System.Xml
Namespace Classes
    Public Class ProductData
        ''' <summary>
        ''' Written by Create into the default_qauntity element of a new file, so that Load's
        ''' Integer.Parse has a number to read.
        ''' </summary>
        Private Shared DEF_QUANTITY As Integer = 1
        ''' <summary>
        ''' Create writes this as the text of a version element. Load reads the version only from a
        ''' root attribute.
        ''' </summary>
        Private Shared XML_CURRENT_VERSION As String = "2.1"
        ''' <summary>
        ''' Load sets this to four OptionDetails, in option_set1 to option_set4 order. The numbered
        ''' option accessors use indexes 0 to 3, and Save writes entry i back as option_set(i+1). It
        ''' stays Nothing until a Load gets that far, so those members throw before then.
        ''' </summary>
        Private OptionsList As ArrayList = Nothing
        ''' <summary>
        ''' Built by Load from the UserKeys node. Every UserString, UserNumber, UserFlag, Picture,
        ''' AltPicture and RelatedProduct property forwards to this object, and Save persists it
        ''' through rebuildNode.
        ''' </summary>
        Private UserKeys As ProductAdditionalClass


        Private TEMP As String = ""
        ''' <summary>
        ''' myFilename is the bare file name such as "p12.xml", and myPath is its folder. Save and
        ''' GetFileName join them with no separator between, so myPath has to end in a backslash.
        ''' The constructors and SetFilename arrange that.
        ''' </summary>
        Private myFilename As String = ""
        Private myPath As String = ""
        Private name As String = ""
        ''' <summary>
        ''' Taken from the root id attribute during Load. Only the private SetID changes it.
        ''' </summary>
        Private id As String = Nothing
        Private default_qauntity As Integer = 1
        ''' <summary>
        ''' Nothing for a Decimal is 0D, so an object that is never loaded reports a price of zero.
        ''' </summary>
        Private price As Decimal = Nothing
        Private price_adjustment As Decimal
        ''' <summary>
        ''' Filled from the price element's tax attribute. GetTaxRate does not read this field; it
        ''' looks the rate up by tax_rate_name each time.
        ''' </summary>
        Private tax_rate As Decimal = Nothing
        Private shopkeeper_id As String
        Private product_caption As String = ""
        Private price_caption As String = ""
        Private short_description As String = ""
        Private short_description_caption As String = ""
        Private product_description As String = ""
        Private description_caption As String = ""
        Private out_of_stock As Boolean = False
        Private out_of_stock_caption As String = ""
        Private default_qauntity_caption As String = ""
        Private removal_date As String = ""
        Private removal_date_value As String = ""
        Private tax_rate_name As String = ""
        Private tax_exempt_caption As String = ""
        Private perweight As String = ""
        Private air_zone1_price As String = ""
        Private air_zone2_price As String = ""
        Private air_zone3_price As String = ""
        Private air_zone1_adj As String = ""
        Private air_zone2_adj As String = ""
        Private air_zone3_adj As String = ""
        Private surface_zone1_price As String = ""
        Private surface_zone2_price As String = ""
        Private surface_zone3_price As String = ""
        Private surface_zone1_adj As String = ""
        Private surface_zone2_adj As String = ""
        Private surface_zone3_adj As String = ""
        Private hot_spot1 As String = ""
        Private hot_spot2 As String = ""
        Private hot_spot3 As String = ""
        Private myImage As String = ""
        Private myImageAltText As String
        Private keywords As String = ""
        Private meta_title As String = ""
        Private meta_description As String = ""
        ''' <summary>
        ''' Together with ThumbX and ThumbY, this holds the thumbnail settings. On disk, the trio 0,
        ''' 0, "D" means "use the shop's thumbnail settings": Save writes it when the values equal
        ''' the shop's, and Load swaps it back for the shop's current values.
        ''' </summary>
        Private ThumbAspect As String = "X"
        Private ThumbX As Decimal = 100
        Private ThumbY As Decimal = 100
        ''' <summary>
        ''' Declared without a type, so it is an Object holding a Boolean. AddToCategory sets it,
        ''' NewCat reports it and ResetNewCat clears it.
        ''' </summary>
        Private NewCatAdded = False
        Private tax_exempt As Boolean = False
        Private exclude As Boolean = False
        Private shipping_apply As Boolean = False
        ''' <summary>
        ''' Holds bare category ids such as "cat3", with no folder and no ".xml", in display order.
        ''' Save writes one category element per entry, and GetMyCategories opens myPath &amp; id
        ''' &amp; ".xml" for each.
        ''' </summary>
        Public myCategories As New ArrayList()
        ''' <summary>
        ''' Serves only as a container for linked-product items. Each item's Tag is myPath &amp; "\"
        ''' &amp; id, and Save takes the text after the last backslash of the Tag as the link id.
        ''' </summary>
        Private myLinks As New ListView()
        Private optionList1custom As Boolean = False
        Private optionList2custom As Boolean = False
        Private optionList3custom As Boolean = False
        Private optionList4custom As Boolean = False
        Private option1Enabled As Boolean = False
        Private option2Enabled As Boolean = False
        Private option3Enabled As Boolean = False
        Private option4Enabled As Boolean = False
        Private optionList1Name As String = ""
        Private optionList2Name As String = ""
        Private optionList3Name As String = ""
        Private optionList4Name As String = ""
        Private optionList1 As PelradexLibrary.Collections.KeyedList
        Private optionList2 As PelradexLibrary.Collections.KeyedList
        Private optionList3 As PelradexLibrary.Collections.KeyedList
        Private optionList4 As PelradexLibrary.Collections.KeyedList
        ''' <summary>
        ''' Set only by the constructor that takes a ShopData and by LoadProductWithShopData. When
        ''' it is Nothing, Load's default-image and thumbnail fallbacks end in their Catch branches,
        ''' and the GetPublisher functions return zero. GetTaxRate and SetImage use
        ''' GoApplication.ShopData instead.
        ''' </summary>
        Private ShopData As ShopData
        ''' <summary>
        ''' Copied from GetName at the end of a successful Load. Later SetName calls leave it alone,
        ''' so GetBarName keeps returning the loaded name until the next Load.
        ''' </summary>
        Private _barname As String

        ''' <summary>
        ''' These three values come from the root attributes altinc, altcatinc and altcatclass, and
        ''' Save writes them back unchanged. Load needs all three attributes: a missing one makes
        ''' GetNamedItem return Nothing and stops the load.
        ''' </summary>
        Private _altIncFile As String = ""
        Private _altCATIncFile As String = ""
        Private _AltIncCATClass As String = ""

        ''' <summary>
        ''' This property and the rest of the UserString, UserNumber, UserFlag, Picture, AltPicture
        ''' and RelatedProduct properties only forward to UserKeys. They throw
        ''' NullReferenceException before Load has built UserKeys, and their values reach disk only
        ''' through Save's UserKeys.rebuildNode step.
        ''' </summary>
        Friend Property UserString1() As String
            Get
                Return UserKeys.UserString1
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString1 = Value
            End Set
        End Property

        Friend Property UserString2() As String
            Get
                Return UserKeys.UserString2
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString2 = Value
            End Set
        End Property

        Friend Property UserString3() As String
            Get
                Return UserKeys.UserString3
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString3 = Value
            End Set
        End Property

        Friend Property UserString4() As String
            Get
                Return UserKeys.UserString4
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString4 = Value
            End Set
        End Property

        Friend Property UserString5() As String
            Get
                Return UserKeys.UserString5
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString5 = Value
            End Set
        End Property

        Friend Property UserString6() As String
            Get
                Return UserKeys.UserString6
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString6 = Value
            End Set
        End Property

        Friend Property UserString7() As String
            Get
                Return UserKeys.UserString7
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString7 = Value
            End Set
        End Property

        Friend Property UserString8() As String
            Get
                Return UserKeys.UserString8
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString8 = Value
            End Set
        End Property

        Friend Property UserString9() As String
            Get
                Return UserKeys.UserString9
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString9 = Value
            End Set
        End Property

        Friend Property UserString10() As String
            Get
                Return UserKeys.UserString10
            End Get
            Set(ByVal Value As String)
                UserKeys.UserString10 = Value
            End Set
        End Property

        ''' <summary>
        ''' Decimal values stored on UserKeys. How they are written inside the UserKeys node is up
        ''' to ProductAdditionalClass.
        ''' </summary>
        Friend Property UserNumber1() As Decimal
            Get
                Return UserKeys.UserNumber1
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber1 = Value
            End Set
        End Property

        Friend Property UserNumber2() As Decimal
            Get
                Return UserKeys.UserNumber2
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber2 = Value
            End Set
        End Property

        Friend Property UserNumber3() As Decimal
            Get
                Return UserKeys.UserNumber3
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber3 = Value
            End Set
        End Property

        Friend Property UserNumber4() As Decimal
            Get
                Return UserKeys.UserNumber4
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber4 = Value
            End Set
        End Property

        Friend Property UserNumber5() As Decimal
            Get
                Return UserKeys.UserNumber5
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber5 = Value
            End Set
        End Property

        Friend Property UserNumber6() As Decimal
            Get
                Return UserKeys.UserNumber6
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber6 = Value
            End Set
        End Property

        Friend Property UserNumber7() As Decimal
            Get
                Return UserKeys.UserNumber7
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber7 = Value
            End Set
        End Property

        Friend Property UserNumber8() As Decimal
            Get
                Return UserKeys.UserNumber8
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber8 = Value
            End Set
        End Property

        Friend Property UserNumber9() As Decimal
            Get
                Return UserKeys.UserNumber9
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber9 = Value
            End Set
        End Property

        Friend Property UserNumber10() As Decimal
            Get
                Return UserKeys.UserNumber10
            End Get
            Set(ByVal Value As Decimal)
                UserKeys.UserNumber10 = Value
            End Set
        End Property

        Friend Property UserFlag1() As Boolean
            Get
                Return UserKeys.UserFlag1
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag1 = Value
            End Set
        End Property

        Friend Property UserFlag2() As Boolean
            Get
                Return UserKeys.UserFlag2
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag2 = Value
            End Set
        End Property

        Friend Property UserFlag3() As Boolean
            Get
                Return UserKeys.UserFlag3
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag3 = Value
            End Set
        End Property

        Friend Property UserFlag4() As Boolean
            Get
                Return UserKeys.UserFlag4
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag4 = Value
            End Set
        End Property
        Friend Property UserFlag5() As Boolean
            Get
                Return UserKeys.UserFlag5
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag5 = Value
            End Set
        End Property

        Friend Property UserFlag6() As Boolean
            Get
                Return UserKeys.UserFlag6
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag6 = Value
            End Set
        End Property

        Friend Property UserFlag7() As Boolean
            Get
                Return UserKeys.UserFlag7
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag7 = Value
            End Set
        End Property

        Friend Property UserFlag8() As Boolean
            Get
                Return UserKeys.UserFlag8
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag8 = Value
            End Set
        End Property

        Friend Property UserFlag9() As Boolean
            Get
                Return UserKeys.UserFlag9
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag9 = Value
            End Set
        End Property

        Friend Property UserFlag10() As Boolean
            Get
                Return UserKeys.UserFlag10
            End Get
            Set(ByVal Value As Boolean)
                UserKeys.UserFlag10 = Value
            End Set
        End Property


        ''' <summary>
        ''' The second and third pictures, with their alt texts, also live on UserKeys. They do not
        ''' go through the SetImage path resolution used for the main image.
        ''' </summary>
        Friend Property Picture2() As String
            Get
                Return UserKeys.Picture2
            End Get
            Set(ByVal Value As String)
                UserKeys.Picture2 = Value
            End Set
        End Property

        Friend Property AltPicture2() As String
            Get
                Return UserKeys.AltPicture2
            End Get
            Set(ByVal Value As String)
                UserKeys.AltPicture2 = Value
            End Set
        End Property

        Friend Property Picture3() As String
            Get
                Return UserKeys.Picture3
            End Get
            Set(ByVal Value As String)
                UserKeys.Picture3 = Value
            End Set
        End Property

        Friend Property AltPicture3() As String
            Get
                Return UserKeys.AltPicture3
            End Get
            Set(ByVal Value As String)
                UserKeys.AltPicture3 = Value
            End Set
        End Property

        ''' <summary>
        ''' Six related-product slots, stored as strings on UserKeys.
        ''' </summary>
        Friend Property RelatedProduct1() As String
            Get
                Return UserKeys.RelatedProduct1
            End Get
            Set(ByVal Value As String)
                UserKeys.RelatedProduct1 = Value
            End Set
        End Property

        Friend Property RelatedProduct2() As String
            Get
                Return UserKeys.RelatedProduct2
            End Get
            Set(ByVal Value As String)
                UserKeys.RelatedProduct2 = Value
            End Set
        End Property

        Friend Property RelatedProduct3() As String
            Get
                Return UserKeys.RelatedProduct3
            End Get
            Set(ByVal Value As String)
                UserKeys.RelatedProduct3 = Value
            End Set
        End Property

        Friend Property RelatedProduct4() As String
            Get
                Return UserKeys.RelatedProduct4
            End Get
            Set(ByVal Value As String)
                UserKeys.RelatedProduct4 = Value
            End Set
        End Property

        Friend Property RelatedProduct5() As String
            Get
                Return UserKeys.RelatedProduct5
            End Get
            Set(ByVal Value As String)
                UserKeys.RelatedProduct5 = Value
            End Set
        End Property

        Friend Property RelatedProduct6() As String
            Get
                Return UserKeys.RelatedProduct6
            End Get
            Set(ByVal Value As String)
                UserKeys.RelatedProduct6 = Value
            End Set
        End Property

        Friend Property AltIncFile() As String
            Get
                Return _altIncFile
            End Get
            Set(ByVal value As String)
                _altIncFile = value
            End Set
        End Property
        Friend Property AltIncCATFile() As String
            Get
                Return _altCATIncFile
            End Get
            Set(ByVal value As String)
                _altCATIncFile = value
            End Set
        End Property
        Friend Property AltIncCATClass() As String
            Get
                Return _AltIncCATClass
            End Get
            Set(ByVal value As String)
                _AltIncCATClass = value
            End Set
        End Property
        Private _DisplayPanel As ProductPanel = Nothing
        ''' <summary>
        ''' ByRef here only passes the reference; the method stores it. From then on Dispose also
        ''' disposes this panel, so the product owns it.
        ''' </summary>
        Friend Sub SetPanel(ByRef _Panel As ProductPanel)
            Me._DisplayPanel = _Panel
        End Sub
        Friend Function GetPanel() As ProductPanel
            Return Me._DisplayPanel
        End Function
        ''' <summary>
        ''' Once Redrawtree sets this flag, nothing in the class clears it. Every later Save on the
        ''' same object then calls GoApplication.RepopulateShopTree.
        ''' </summary>
        Private _forceTree As Boolean = False
        Friend Sub Redrawtree()
            Me._forceTree = True
        End Sub
        ''' <summary>
        ''' The class does not implement IDisposable, so this runs only when called by name.
        ''' Value-type fields set to Nothing go to 0 or False. Afterwards most members throw on the
        ''' Nothing strings and lists, except CategoryCount, which returns 0. UserKeys and
        ''' OptionsList are not cleared.
        ''' </summary>
        Friend Sub Dispose()
            TEMP = Nothing
            myFilename = Nothing
            myPath = Nothing
            name = Nothing
            id = Nothing
            default_qauntity = Nothing
            price = Nothing
            price_adjustment = Nothing
            tax_rate = Nothing
            shopkeeper_id = Nothing
            product_caption = Nothing
            price_caption = Nothing
            short_description = Nothing
            short_description_caption = Nothing
            product_description = Nothing
            description_caption = Nothing
            out_of_stock = Nothing
            out_of_stock_caption = Nothing
            default_qauntity_caption = Nothing
            removal_date = Nothing
            removal_date_value = Nothing
            tax_rate_name = Nothing
            tax_exempt_caption = Nothing
            perweight = Nothing
            air_zone1_price = Nothing
            air_zone2_price = Nothing
            air_zone3_price = Nothing
            air_zone1_adj = Nothing
            air_zone2_adj = Nothing
            air_zone3_adj = Nothing
            surface_zone1_price = Nothing
            surface_zone2_price = Nothing
            surface_zone3_price = Nothing
            surface_zone1_adj = Nothing
            surface_zone2_adj = Nothing
            surface_zone3_adj = Nothing
            hot_spot1 = Nothing
            hot_spot2 = Nothing
            hot_spot3 = Nothing
            myImage = Nothing
            myImageAltText = Nothing
            keywords = Nothing
            meta_title = Nothing
            meta_description = Nothing
            ThumbAspect = Nothing
            ThumbX = Nothing
            ThumbY = Nothing
            tax_exempt = Nothing
            exclude = Nothing
            shipping_apply = Nothing
            myCategories = Nothing
            myLinks = Nothing
            optionList1custom = Nothing
            optionList2custom = Nothing
            optionList3custom = Nothing
            optionList4custom = Nothing
            option1Enabled = Nothing
            option2Enabled = Nothing
            option3Enabled = Nothing
            option4Enabled = Nothing
            optionList1Name = Nothing
            optionList2Name = Nothing
            optionList3Name = Nothing
            optionList4Name = Nothing
            optionList1 = Nothing
            optionList2 = Nothing
            optionList3 = Nothing
            optionList4 = Nothing
            ShopData = Nothing
            _barname = Nothing
            _node = Nothing
            ' With no panel set, _DisplayPanel.Dispose throws NullReferenceException. The empty
            ' Catch swallows it, and the field is already Nothing anyway.
            Try
                Me._DisplayPanel.Dispose()
                Me._DisplayPanel = Nothing
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' The tree node that shows this product, stored by SetNode and cleared by Dispose.
        ''' </summary>
        Private _node As TreeNode
        Friend Sub SetNode(ByVal _treenode As TreeNode)
            _node = _treenode
        End Sub
        Friend Function GetNode() As TreeNode
            Return _node
        End Function
        ''' <summary>
        ''' Adds ".xml" when it is missing. For example, ("C:\shop\dat\", "p12") gives myFilename
        ''' "p12.xml" and myPath "C:\shop\dat\". Load then reads myPath &amp; "\" &amp; myFilename.
        ''' An empty file name skips Load, so UserKeys and OptionsList stay Nothing. ShopData is not
        ''' set on this path.
        ''' </summary>
        Friend Sub New(ByVal _shopPath As String, ByVal _filename As String)
            If Not _filename = "" Then
                If Not _filename.EndsWith(".xml") Then
                    _filename = _filename & ".xml"
                End If
                myFilename = _filename
                myPath = _shopPath
                Load("")
            Else
                myFilename = ""
            End If
        End Sub
        ''' <summary>
        ''' Splits at the last backslash: "C:\shop\dat\p12" becomes myFilename "p12.xml" and myPath
        ''' "C:\shop\dat\". With no backslash, LastIndexOf gives -1, so Remove(0, 0) keeps the whole
        ''' name and Substring(0, -1) throws. The empty Catch leaves myPath as "", and Load then
        ''' opens "\p12.xml".
        ''' </summary>
        Friend Sub New(ByVal _shopPathAndFilename As String)
            If Not _shopPathAndFilename = "" Then
                If Not _shopPathAndFilename.EndsWith(".xml") Then
                    _shopPathAndFilename = _shopPathAndFilename & ".xml"
                End If
                myFilename = _shopPathAndFilename.Remove(0, _shopPathAndFilename.LastIndexOf("\") + 1)
                Try
                    myPath = _shopPathAndFilename.Substring(0, _shopPathAndFilename.LastIndexOf("\")) & "\"
                Catch ex As Exception
                End Try

                Load("")
            End If
        End Sub

        ''' <summary>
        ''' Same split as the one-argument constructor, but ShopData is set before Load runs. Load
        ''' needs ShopData for the default image folder and the shop thumbnail settings.
        ''' </summary>
        Friend Sub New(ByVal _shopPathAndFilename As String, ByVal _shopdata As ShopData)
            If Not _shopPathAndFilename = "" Then
                If Not _shopPathAndFilename.EndsWith(".xml") Then
                    _shopPathAndFilename = _shopPathAndFilename & ".xml"
                End If
                myFilename = _shopPathAndFilename.Remove(0, _shopPathAndFilename.LastIndexOf("\") + 1)
                Try
                    myPath = _shopPathAndFilename.Substring(0, _shopPathAndFilename.LastIndexOf("\")) & "\"
                Catch ex As Exception

                End Try
                Me.ShopData = _shopdata
                Load("")
            End If
        End Sub
        ''' <summary>
        ''' Load reads _filename directly. myFilename and myPath are not changed, so a later Save
        ''' still writes to the file those fields name.
        ''' </summary>
        Friend Sub LoadProductWithShopData(ByVal _filename As String, ByVal _shopdata As ShopData)
            Me.ShopData = _shopdata
            Load(_filename)
        End Sub
        ''' <summary>
        ''' Any name that does not end in ".xml", including the empty string Load passes, is
        ''' replaced by this object's own file. XMLChecker.checkXML is called with both flags False
        ''' before the XmlDocument parses the file.
        ''' </summary>
        Friend Sub Checkversion(ByVal _filename As String)
            If _filename.EndsWith(".xml") Then
            Else
                _filename = myPath + "\" + myFilename
            End If
            Dim xmlc As New XMLChecker
            xmlc.checkXML(_filename, False, False)

        End Sub
        ''' <summary>
        ''' Takes "" to mean this object's own file, or a full path. Every step runs inside one Try.
        ''' The first exception jumps to the Catch, which leaves the fields set so far and skips
        ''' OptionsList, UserKeys and the GoApplication.ProductData assignment.
        ''' </summary>
        Friend Sub Load(ByVal _filename As String)
            Try
                Checkversion(_filename)

                Dim xmlDoc As New XmlDocument()
                ' With no resolver, the document does not fetch external DTDs or entities while
                ' loading.
                xmlDoc.XmlResolver = Nothing
                If _filename = "" Then
                    ' Waits with DoEvents while the attributes equal exactly ReadOnly, keeping the
                    ' UI responsive. A file that is ReadOnly plus another attribute, such as
                    ' Archive, does not wait. A file that stays plain read-only keeps Load in this
                    ' loop. A missing file throws from GetAttributes into the outer Catch.
                    While (File.GetAttributes(myPath & "\" & myFilename) = FileAttributes.ReadOnly)
                        Application.DoEvents()
                    End While
                Else
                    While (File.GetAttributes(_filename) = FileAttributes.ReadOnly)
                        Application.DoEvents()
                    End While
                End If
                If _filename = "" Then
                    xmlDoc.Load(Me.myPath & "\" & myFilename)
                Else
                    xmlDoc.Load(_filename)
                End If
                Dim xmlRoot As XmlNode = xmlDoc.DocumentElement
                Dim needsSave As Boolean = False
                ' When the version attribute is missing, GetXml.AppendAttributeNode is given "1.0"
                ' for it, and needsSave forces a write-back below. Create puts the version in
                ' an element, not an attribute, so every newly created file takes this path on its
                ' first Load and is rewritten.
                Try
                    Dim version As String = xmlRoot.Attributes("version").Value
                Catch ex As Exception

                    GetXml.AppendAttributeNode(xmlDoc, "/product", "version", "1.0")
                    needsSave = True
                End Try
                ' A missing taxname attribute is added as "" and forces the write-back. Load reads
                ' it later as the tax rate name.
                Try
                    Dim value As String = xmlRoot.SelectSingleNode("/product/price").Attributes.GetNamedItem("taxname").Value
                Catch ex As Exception
                    GetXml.AppendAttributeNode(xmlDoc, "/product/price", "taxname", "")
                    needsSave = True
                End Try

                ' The appended shopkeeper_id node does not set needsSave. It reaches disk
                ' only if another step here rewrites the file. The field then stays Nothing, which
                ' VB compares equal to "", so GetShopkeeperID falls back to GetUniqueID.
                Try
                    Me.shopkeeper_id = xmlRoot.SelectSingleNode("/product/shopkeeper_id").InnerText
                Catch ex As Exception
                    GetXml.AppendNode(xmlDoc, "/product/shopkeeper_id", "")
                End Try
                ' If the meta title cannot be read, the meta element and its three children are
                ' appended empty and the file is marked for the write-back. The SetMetatitle,
                ' SetMetadescription and SetKeywords calls below then find nodes to read.
                Try
                    Dim value As String = xmlRoot.SelectSingleNode("/product/meta/title").InnerText
                Catch ex As Exception
                    GetXml.AppendNode(xmlDoc, "/product/meta", "")
                    GetXml.AppendNode(xmlDoc, "/product/meta/title", "")
                    GetXml.AppendNode(xmlDoc, "/product/meta/description", "")
                    GetXml.AppendNode(xmlDoc, "/product/meta/keywords", "")
                    needsSave = True
                End Try

                ' The write-back goes to the same path that was loaded, before any field is read.
                ' The added nodes therefore reach disk even if a later step in Load throws.
                If needsSave Then
                    If _filename = "" Then
                        xmlDoc.Save(Me.myPath & "\" & myFilename)
                    Else
                        xmlDoc.Save(_filename)
                    End If
                End If
                ' Quote characters become two apostrophes in SetName, so a name such as Size 10"
                ' is held as Size 10''.
                Me.SetName(ShopHelper.parseInCurrencySymbols(xmlRoot.Attributes.GetNamedItem("name").Value))
                Me.AltIncFile = xmlRoot.Attributes.GetNamedItem("altinc").Value
                Me.AltIncCATFile = xmlRoot.Attributes.GetNamedItem("altcatinc").Value
                Me.AltIncCATClass = xmlRoot.Attributes.GetNamedItem("altcatclass").Value

                Me.SetMetatitle(ShopHelper.parseInCurrencySymbols(xmlRoot.SelectSingleNode("/product/meta/title").InnerText))
                Me.SetMetadescription(ShopHelper.parseInCurrencySymbols(xmlRoot.SelectSingleNode("/product/meta/description").InnerText))
                Me.SetKeywords(ShopHelper.parseInCurrencySymbols(xmlRoot.SelectSingleNode("/product/meta/keywords").InnerText))
                ' Only an active value of "0" marks the product excluded. Because SetExclude(True)
                ' calls Redrawtree, loading an inactive product makes its next Save repopulate the
                ' shop tree.
                Me.SetExclude(xmlRoot.Attributes.GetNamedItem("active").Value.Equals("0"))
                Me.SetID(xmlRoot.Attributes.GetNamedItem("id").Value)
                ' These relative paths pick direct children of the product root, the same nodes
                ' Save writes by the same names.
                Me.SetProductNameCaption(xmlRoot.SelectSingleNode("product_name_caption").InnerText)
                ' An empty price becomes zero. Other text goes through Decimal.Parse with the
                ' current culture, the same culture Save uses to format it, so the file is tied to
                ' that culture's decimal separator.
                If Not xmlRoot.SelectSingleNode("price").InnerText.Equals("") Then
                    Me.SetPrice(Decimal.Parse(xmlRoot.SelectSingleNode("price").InnerText))
                Else
                    Me.SetPrice(Decimal.Zero)
                End If

                Me.SetTaxRateName(xmlRoot.SelectSingleNode("price").Attributes.GetNamedItem("taxname").Value)

                ' The tax attribute is parsed the same way as the price and kept in tax_rate. The
                ' rate used in calculations comes from GetTaxRate, which goes by the name read
                ' just above.
                If Not xmlRoot.SelectSingleNode("price").Attributes.GetNamedItem("tax").Value.Equals("") Then
                    Me.SetTaxRate(Decimal.Parse(xmlRoot.SelectSingleNode("price").Attributes.GetNamedItem("tax").Value))
                Else
                    Me.SetTaxRate(Decimal.Zero)
                End If


                Me.SetPriceCaption(xmlRoot.SelectSingleNode("price_caption").InnerText)
                Me.SetShortDescription(ShopHelper.parseInCurrencySymbols(xmlRoot.SelectSingleNode("short_description").InnerText))
                Me.SetShortDescriptionCaption(xmlRoot.SelectSingleNode("short_desc_caption").InnerText)
                Me.SetDescription(ShopHelper.parseInCurrencySymbols(xmlRoot.SelectSingleNode("description").InnerText))
                Me.SetDescriptionCaption(xmlRoot.SelectSingleNode("description_caption").InnerText)
                ' Only the exact text "yes" counts as exempt. Create writes an empty element, so
                ' new products are not exempt.
                Me.SetTaxExempt(xmlRoot.SelectSingleNode("tax_exempt").InnerText.Equals("yes"))
                Me.SetTaxExemptionCaption(xmlRoot.SelectSingleNode("tax_exempt_caption").InnerText)
                ' Save writes this Boolean as "True" or "False", which CBool reads back. The empty
                ' element from Create makes CBool throw, and the Catch turns that into False.
                Try
                    Me.SetOutOfStock(CBool(xmlRoot.SelectSingleNode("out_of_stock").InnerText))
                Catch ex As Exception
                    Me.SetOutOfStock(False)
                End Try
                Me.SetOutOfStockCaption(xmlRoot.SelectSingleNode("out_of_stock_caption").InnerText)
                ' Integer.Parse throws on empty or non-numeric text, which ends the load. Create
                ' writes DEF_QUANTITY here so new files parse. A stored 0 becomes 1 in
                ' SetDefaultQauntity.
                Me.SetDefaultQauntity(Integer.Parse(xmlRoot.SelectSingleNode("default_qauntity").InnerText))
                Me.SetDefaultQauntityCaption(xmlRoot.SelectSingleNode("default_qauntity_caption").InnerText)

                ' Reads the file attribute, and falls back to a name attribute when file is
                ' absent. If both are absent, the fallback throws into Load's outer Catch.
                Try
                    Me.SetImage(xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("file").Value)
                Catch
                    Me.SetImage(xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("name").Value)
                End Try

                Try
                    If Not Me.GetImage.Equals("") Then
                        Dim _ImageFilename As String = Me.GetImage()
                        If (Not File.Exists(_ImageFilename)) AndAlso (File.Exists(Me.ShopData.GetDefaultImagePath & "\" & _ImageFilename)) Then
                            _ImageFilename = Me.ShopData.GetDefaultImagePath & "\" & _ImageFilename
                        End If
                        SetImage(_ImageFilename)
                    End If
                Catch ex As Exception
                    'an error here means the user deliberately selected a non existent image
                End Try
                ' Files without an alt attribute get an empty alt text, which GetImageAltText
                ' later fills from the image file name.
                Try
                    Me.SetImageAltText(xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("alt").Value)
                Catch ex As Exception
                    Me.SetImageAltText("")
                End Try
                ' The attribute string is converted to Decimal implicitly. Create writes
                ' thumbx="", which fails to convert, so a new product takes ShopData.GetThumbx.
                ' With ShopData Nothing, it takes zero.
                Try
                    Me.SetThumbX(xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("thumbx").Value)
                Catch ex As Exception
                    Try
                        SetThumbX(Me.ShopData.GetThumbx)
                    Catch ex1 As Exception
                        Me.SetThumbX(Decimal.Zero)
                    End Try
                End Try
                Try
                    Me.SetThumbY(xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("thumby").Value)
                Catch ex As Exception
                    Try
                        SetThumbY(Me.ShopData.GetThumby)
                    Catch ex1 As Exception
                        Me.SetThumbY(Decimal.Zero)
                    End Try
                End Try
                ' If neither the file nor ShopData gives an aspect, ThumbAspect keeps its current
                ' value, initially "X".
                Try
                    Me.SetThumbAspect(xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("thumbaspect").Value)
                Catch ex As Exception
                    Try
                        SetThumbAspect(Me.ShopData.GetThumbAspect)
                    Catch ex1 As Exception
                    End Try
                End Try
                ' Undoes Save's marker. For example, a shop at 120 by 90 with aspect "X" stores 0,
                ' 0, "D" in a matching product, and Load turns it back into 120, 90, "X". The
                ' product thereby follows later changes to the shop's settings. With ShopData
                ' Nothing, the Catch leaves 0, 0, "D" in place.
                Try
                    If (Me.ThumbX = Decimal.Zero And Me.GetThumbY = Decimal.Zero) And Me.ThumbAspect = "D" Then
                        Me.ThumbX = Me.ShopData.GetThumbx
                        Me.ThumbY = Me.ShopData.GetThumby
                        Me.ThumbAspect = Me.ShopData.GetThumbAspect
                    End If
                Catch ex As Exception

                End Try

                ' Create writes each hotspot as a single space. Save writes them as CDATA
                ' sections, and InnerText returns their text either way.
                Me.SetHotspot1(xmlRoot.SelectSingleNode("hot_spot/hotspot1").InnerText)
                Me.SetHotspot2(xmlRoot.SelectSingleNode("hot_spot/hotspot2").InnerText)
                Me.SetHotspot3(xmlRoot.SelectSingleNode("hot_spot/hotspot3").InnerText)

                ' Missing categories or linked_products elements make these calls throw on a
                ' Nothing node, which ends the load.
                Me.SetCategories(xmlRoot.SelectSingleNode("categories"))
                Me.SetLinks(xmlRoot.SelectSingleNode("/product/linked_products"))


                Me.SetRemoveDate(xmlRoot.SelectSingleNode("remove_date").InnerText)
                Me.SetRemovedDateValue(xmlRoot.SelectSingleNode("remove_date_value").InnerText)

                ' peritem must hold a number in the current culture. Create writes "0". perweight
                ' stays a string and is not parsed.
                Me.SetShippingPriceAdjustment(Decimal.Parse(xmlRoot.SelectSingleNode("shipping").Attributes.GetNamedItem("peritem").Value))
                Me.SetShippingPerWeight(xmlRoot.SelectSingleNode("shipping").Attributes.GetNamedItem("perweight").Value)

                Me.SetShippingApply(xmlRoot.SelectSingleNode("apply_shipping").InnerText.Equals("yes"))

                ' A new list is built on every Load, so unsaved option changes from an earlier
                ' Load are dropped. Each OptionDetails receives its node, the document and the
                ' bare file name.
                OptionsList = New ArrayList()

                Dim tempnode As XmlNode = xmlRoot.SelectSingleNode("option_set1")
                OptionsList.Add(New OptionDetails(tempnode, xmlDoc, myFilename))

                tempnode = xmlRoot.SelectSingleNode("option_set2")
                OptionsList.Add(New OptionDetails(tempnode, xmlDoc, myFilename))

                tempnode = xmlRoot.SelectSingleNode("option_set3")
                OptionsList.Add(New OptionDetails(tempnode, xmlDoc, myFilename))

                tempnode = xmlRoot.SelectSingleNode("option_set4")
                OptionsList.Add(New OptionDetails(tempnode, xmlDoc, myFilename))

                tempnode = xmlRoot.SelectSingleNode("UserKeys")
                UserKeys = New ProductAdditionalClass(tempnode, xmlDoc, myFilename)

                xmlDoc = Nothing

                ' Taken after SetName, so it holds the quote-converted name.
                _barname = Me.GetName()
                ' Reached only when every step above succeeded, so GoApplication.ProductData
                ' points at a fully loaded product.
                GoApplication.ProductData = Me
            Catch ex As Exception
                ' Shows the full exception text and returns normally. Callers cannot tell a failed
                ' load apart from a successful one except by the state of the fields.
                SFASK.AskQuestion(ex.ToString)
            End Try
        End Sub
        Private Sub SetOptionList(ByRef _inList As PelradexLibrary.Collections.KeyedList, _
        ByRef _enabled As Boolean, ByRef inListName As String, ByRef inCustom As Boolean, _
        ByVal _inNode As XmlNode)
            Dim listNode As XmlNode = _inNode
            _inList = New PelradexLibrary.Collections.KeyedList()
            _enabled = False
            If _inNode.Attributes.GetNamedItem("custom").Value = "1" Then
                If _inNode.Attributes.GetNamedItem("name").Value.StartsWith("{Custom}") Then
                    inListName = _inNode.Attributes.GetNamedItem("name").Value
                    inCustom = True
                Else
                    inListName = "{Custom}" & _inNode.Attributes.GetNamedItem("name").Value
                    inCustom = True
                End If
            Else
                inListName = _inNode.Attributes.GetNamedItem("name").Value
                inCustom = False
            End If
            _enabled = _inNode.Attributes.GetNamedItem("exclude").Value = "1"
            For Each optionNode As XmlNode In _inNode.ChildNodes

                _inList.Add(optionNode.Attributes.GetNamedItem("name").Value, _
                Double.Parse(optionNode.Attributes.GetNamedItem("price").Value).ToString())
            Next
        End Sub

        ''' <summary>
        ''' Reloads the file from disk so that nodes not held in fields, such as template,
        ''' special_offer, version and the shipping enabled attribute, stay as they are. It needs
        ''' every node that Create writes, and a missing one throws out of Save, since there is no
        ''' outer Try. It reads myPath &amp; "\" &amp; myFilename and writes myPath &amp;
        ''' myFilename, so myPath should end in a backslash.
        ''' </summary>
        Friend Sub Save()
            Dim xmlDoc As New XmlDocument()
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(myPath & "\" & myFilename)

            Dim xmlRoot As XmlNode = xmlDoc.DocumentElement
            xmlRoot.Attributes.GetNamedItem("name").Value = ShopHelper.parseInCurrencySymbols(Me.GetName())

            xmlRoot.Attributes.GetNamedItem("altinc").Value = Me.AltIncFile
            xmlRoot.Attributes.GetNamedItem("altcatinc").Value = Me.AltIncCATFile
            xmlRoot.Attributes.GetNamedItem("altcatclass").Value = Me.AltIncCATClass

            xmlRoot.SelectSingleNode("/product/shopkeeper_id").InnerText = Me.shopkeeper_id
            If GetExclude() Then
                xmlRoot.Attributes.GetNamedItem("active").Value = "0"
            Else
                xmlRoot.Attributes.GetNamedItem("active").Value = "1"
            End If
            xmlRoot.SelectSingleNode("/product/meta/title").InnerText = ShopHelper.parseInCurrencySymbols(Me.GetMetatitle)
            xmlRoot.SelectSingleNode("/product/meta/description").InnerText = ShopHelper.parseInCurrencySymbols(Me.GetMetadescription)
            xmlRoot.SelectSingleNode("/product/meta/keywords").InnerText = ShopHelper.parseInCurrencySymbols(Me.GetKeywords)

            xmlRoot.SelectSingleNode("product_name_caption").InnerText = Me.GetProductNameCaption()

            ' Routes the Decimal through Double to drop trailing zeros. 12.50 becomes "12.50",
            ' which parses to 12.5 and is written as "12.5", in the current culture.
            xmlRoot.SelectSingleNode("price").InnerText = "" & Double.Parse(Me.GetPrice.ToString).ToString

            xmlRoot.SelectSingleNode("price").Attributes.GetNamedItem("taxname").Value = Me.GetTaxRateName
            ' The value written comes from GetTaxRate, which looks the rate up by taxname, not
            ' from the tax attribute that was loaded. Saving therefore stores the shop's current
            ' rate for that name. A non-zero rate such as 17.50 is written as "17.5".
            If Me.GetTaxRate = Decimal.Zero Then
                xmlRoot.SelectSingleNode("price").Attributes.GetNamedItem("tax").Value = "0"
            Else
                xmlRoot.SelectSingleNode("price").Attributes.GetNamedItem("tax").Value = "" & Double.Parse(Me.GetTaxRate.ToString).ToString
            End If

            xmlRoot.SelectSingleNode("price_caption").InnerText = Me.GetPriceCaption()
            xmlRoot.SelectSingleNode("short_description").InnerText = ShopHelper.parseInCurrencySymbols(Me.GetShortDescription)
            xmlRoot.SelectSingleNode("short_desc_caption").InnerText = Me.GetShortDescriptionCaption()
            xmlRoot.SelectSingleNode("description").InnerText = ShopHelper.parseInCurrencySymbols(Me.GetDescription)
            xmlRoot.SelectSingleNode("description_caption").InnerText = Me.GetDescriptionCaption()
            If Me.GetTaxExempt() Then
                xmlRoot.SelectSingleNode("tax_exempt").InnerText = "yes"
            Else
                xmlRoot.SelectSingleNode("tax_exempt").InnerText = "no"
            End If

            xmlRoot.SelectSingleNode("tax_exempt_caption").InnerText = Me.GetTaxExemptionCaption()
            ' The Boolean converts implicitly to "True" or "False", which Load's CBool reads back.
            xmlRoot.SelectSingleNode("out_of_stock").InnerText = Me.GetOutOfStock()
            xmlRoot.SelectSingleNode("out_of_stock_caption").InnerText = Me.GetOutOfStockCaption()
            xmlRoot.SelectSingleNode("default_qauntity").InnerText = "" & Me.GetDefaultQauntity()
            xmlRoot.SelectSingleNode("default_qauntity_caption").InnerText = Me.GetDefaultQauntityCaption()

            xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("file").Value = Me.GetImage
            ' When the thumbnail values equal the shop's, they are replaced by the 0, 0, "D"
            ' marker. This also changes the fields in memory, so after Save, GetThumbX and
            ' GetThumbY return zero until the next Load. With ShopData Nothing, the values are
            ' saved unchanged.
            Try
                If (Me.ThumbX = CDec(Me.ShopData.GetThumbx) And Me.ThumbY = CDec(Me.ShopData.GetThumby) And Me.ThumbAspect = Me.ShopData.GetThumbAspect) Then
                    Me.ThumbX = Decimal.Zero
                    Me.ThumbY = Decimal.Zero
                    Me.ThumbAspect = "D"
                End If
            Catch ex As Exception
            End Try
            ' Unlike the thumbnail attributes below, a missing alt attribute is not created here,
            ' so alt text is stored only in files that already have one.
            Try
                xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("alt").Value = Me.myImageAltText
            Catch ex As Exception
            End Try
            ' If the attribute is missing, GetNamedItem returns Nothing and setting Value throws,
            ' so the Catch creates and appends the attribute. thumby and thumbaspect follow the
            ' same pattern.
            Try
                xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("thumbx").Value = "" & Me.GetThumbX
            Catch ex As Exception
                Dim attr As XmlAttribute = xmlDoc.CreateAttribute("thumbx")
                attr.Value = "" & Me.GetThumbX
                xmlRoot.SelectSingleNode("image").Attributes.Append(attr)
            End Try
            Try
                xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("thumby").Value = "" & Me.GetThumbY
            Catch ex As Exception
                Dim attr As XmlAttribute = xmlDoc.CreateAttribute("thumby")
                attr.Value = "" & Me.GetThumbY
                xmlRoot.SelectSingleNode("image").Attributes.Append(attr)
            End Try
            Try
                xmlRoot.SelectSingleNode("image").Attributes.GetNamedItem("thumbaspect").Value = Me.GetThumbAspect
            Catch ex As Exception
                Dim attr As XmlAttribute = xmlDoc.CreateAttribute("thumbaspect")
                attr.Value = Me.GetThumbAspect
                xmlRoot.SelectSingleNode("image").Attributes.Append(attr)
            End Try

            Dim myFragment As XmlDocumentFragment = xmlDoc.CreateDocumentFragment()
            Dim fragmentContents As String = "<hotspot1><![CDATA[" & Me.GetHotspot1() & "]]></hotspot1>" & vbCrLf & "<hotspot2><![CDATA[" & GetHotspot2() & "]]></hotspot2>" & vbCrLf & "<hotspot3><![CDATA[" & GetHotspot3() & "]]></hotspot3>" & vbCrLf
            Try

                ' The hotspot text goes into CDATA sections unescaped, so text containing "]]>"
                ' ends the section early and the parse fails or changes the markup. After the
                ' error message, hot_spot is still cleared below and gets the empty fragment, so
                ' the file loses all three hotspots.
                myFragment.InnerXml = "<hotspot1><![CDATA[" & Me.GetHotspot1() & "]]></hotspot1>" & vbCrLf & " <hotspot2><![CDATA[" & GetHotspot2() & "]]></hotspot2>" & vbCrLf & " <hotspot3><![CDATA[" & GetHotspot3() & "]]></hotspot3>" & vbCrLf & " "
            Catch ex As Exception
                SFASK.AskQuestion(ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            xmlRoot.SelectSingleNode("hot_spot").RemoveAll()
            xmlRoot.SelectSingleNode("hot_spot").AppendChild(myFragment)

            ' Each entry is cut to the text after its last backslash, minus a final ".xml". For
            ' example, "C:\shop\dat\cat3.xml" is written as <category id ="cat3"/>. The id is
            ' pasted into markup, so a quote, & or < in it makes InnerXml throw, and Save stops
            ' before writing the file.
            xmlRoot.SelectSingleNode("categories").RemoveAll()
            For Each cat As String In myCategories
                myFragment = xmlDoc.CreateDocumentFragment()
                Dim tempstring As String = cat
                If cat.IndexOf("\") <> -1 Then
                    tempstring = tempstring.Remove(0, tempstring.LastIndexOf("\") + 1)
                End If
                If tempstring.EndsWith(".xml") Then
                    tempstring = tempstring.Remove(tempstring.Length - 4, 4)
                End If
                tempstring = "<category id =""" & tempstring & """/>"
                myFragment.InnerXml = tempstring
                xmlRoot.SelectSingleNode("categories").AppendChild(myFragment)
            Next

            ' Link ids come from each item's Tag string after the last backslash: a Tag of
            ' "C:\shop\dat\\p7" is written as id "p7". An item whose Tag is Nothing or not a
            ' string throws here, so items given through SetLinks(ListView) need a path-like
            ' string Tag.
            xmlDoc.SelectSingleNode("/product/linked_products").RemoveAll()
            For Each myLink As ListViewItem In myLinks.Items
                Dim _prodID As String = CType(myLink.Tag, String)
                _prodID = _prodID.Remove(0, _prodID.LastIndexOf("\") + 1)
                Dim myNode As XmlNode = xmlDoc.CreateElement("link")
                Dim myattr As XmlAttribute = xmlDoc.CreateAttribute("id")
                myattr.Value = _prodID
                myNode.Attributes.Append(myattr)
                xmlDoc.SelectSingleNode("/product/linked_products").AppendChild(myNode)
            Next

            xmlRoot.SelectSingleNode("remove_date").InnerText = Me.GetRemoveDate
            xmlRoot.SelectSingleNode("remove_date_value").InnerText = Me.GetRemoveDateValue

            ' Each removal is wrapped on its own because RemoveChild throws when its option_set
            ' node is absent. A missing set does not stop the others.
            Try
                xmlRoot.RemoveChild(xmlRoot.SelectSingleNode("option_set1"))
            Catch ex As Exception
            End Try
            Try
                xmlRoot.RemoveChild(xmlRoot.SelectSingleNode("option_set2"))
            Catch ex As Exception
            End Try
            Try
                xmlRoot.RemoveChild(xmlRoot.SelectSingleNode("option_set3"))
            Catch ex As Exception
            End Try
            Try
                xmlRoot.RemoveChild(xmlRoot.SelectSingleNode("option_set4"))
            Catch ex As Exception
            End Try

            Dim tempnode As XmlNode = Nothing
            Dim tempOptionSet As OptionDetails = Nothing
            Dim i As Integer = 0
            ' Sets are rebuilt in list order and appended at the end of the product element. After
            ' UpdateOption reorders the list, an option set is saved under its new number. If
            ' AddOption has made the list longer than four, option_set5 and later are written.
            While i < OptionsList.Count
                tempOptionSet = CType(OptionsList.Item(i), OptionDetails)
                tempnode = xmlDoc.CreateElement("option_set" & (i + 1).ToString.TrimStart)
                tempOptionSet.rebuildNode(tempnode, xmlDoc)
                i += 1
                xmlDoc.SelectSingleNode("product").AppendChild(tempnode)
            End While
            ' UserKeys is removed and rebuilt at the end of the product element, after the option
            ' sets, so it moves to the end of the element after the first save. Its content comes
            ' from UserKeys.rebuildNode.
            Try
                xmlRoot.RemoveChild(xmlRoot.SelectSingleNode("UserKeys"))
            Catch ex As Exception
            End Try
            tempnode = xmlDoc.CreateElement("UserKeys")
            UserKeys.rebuildNode(tempnode, xmlDoc)
            xmlDoc.SelectSingleNode("product").AppendChild(tempnode)

            xmlRoot.SelectSingleNode("shipping").Attributes.GetNamedItem("peritem").Value = "" & Me.GetShippingPriceAdjustment()
            xmlRoot.SelectSingleNode("shipping").Attributes.GetNamedItem("perweight").Value = "" & Me.GetShippingPerWeight().ToString

            If GetShippingApply() Then
                xmlRoot.SelectSingleNode("apply_shipping").InnerText = "yes"
            Else
                xmlRoot.SelectSingleNode("apply_shipping").InnerText = "no"
            End If
            ' The tree is repopulated only after the file is written, so it reads the saved data.
            xmlDoc.Save(myPath & myFilename)
            xmlDoc = Nothing
            If Me._forceTree Then
                GoApplication.RepopulateShopTree()
            End If
        End Sub
        ''' <summary>
        ''' True after AddToCategory has written this product into a new category file, until
        ''' ResetNewCat is called.
        ''' </summary>
        Friend Function NewCat() As Boolean
            Return NewCatAdded
        End Function
        Friend Sub ResetNewCat()
            NewCatAdded = False
        End Sub
        ''' <summary>
        ''' Both paths need a folder and a four-character extension. "C:\shop\dat\p12.xml" gives the
        ''' product id "p12", and a parent of "C:\shop\dat\cat3.xml" gives "cat3". The new file's
        ''' only category is that parent.
        ''' </summary>
        Friend Shared Sub Create(ByVal _fileName As String, ByVal _prodName As String, ByVal _parentFilename As String)
            Dim tempstring As String = _fileName.Remove(0, _fileName.LastIndexOf("\") + 1)
            tempstring = tempstring.Remove(tempstring.Length - 4, 4)

            Dim _pfilename As String = _parentFilename.Remove(0, _parentFilename.LastIndexOf("\") + 1)
            _pfilename = _pfilename.Remove(_pfilename.Length - 4, 4)

            ' With a Nothing encoding, XmlTextWriter writes UTF-8 and leaves the encoding
            ' attribute out of the declaration. ShopHelper.addEncoding is called on the file after
            ' the writer closes.
            Dim writer As New XmlTextWriter(_fileName, Nothing)
            writer.Indentation = 4
            writer.Formatting = Formatting.Indented
            writer.WriteStartDocument()

            writer.WriteStartElement("product")
            writer.WriteAttributeString("id", tempstring)
            writer.WriteAttributeString("name", _prodName)
            writer.WriteAttributeString("active", "1")
            writer.WriteAttributeString("altinc", "")
            writer.WriteAttributeString("altcatinc", "")
            writer.WriteAttributeString("altcatclass", "")


            writer.WriteStartElement("product_name_caption")
            writer.WriteEndElement()
            ' Written as raw markup. The empty taxname, tax "0" and price "0" are exactly what
            ' Load's empty-value checks and Decimal.Parse expect.
            writer.WriteRaw("<price taxname="""" tax=""0"">0</price>")
            writer.WriteStartElement("price_caption")
            writer.WriteEndElement()
            writer.WriteStartElement("meta")
            writer.WriteStartElement("title")
            writer.WriteEndElement()
            writer.WriteStartElement("description")
            writer.WriteEndElement()
            writer.WriteStartElement("keywords")
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteStartElement("shopkeeper_id")
            writer.WriteEndElement()
            writer.WriteStartElement("short_description")
            writer.WriteEndElement()
            writer.WriteStartElement("short_desc_caption")
            writer.WriteEndElement()
            writer.WriteStartElement("description")
            writer.WriteEndElement()
            writer.WriteStartElement("description_caption")
            writer.WriteEndElement()
            writer.WriteStartElement("tax_exempt")
            writer.WriteEndElement()
            writer.WriteStartElement("tax_exempt_caption")
            writer.WriteEndElement()
            writer.WriteStartElement("out_of_stock")
            writer.WriteEndElement()
            writer.WriteStartElement("out_of_stock_caption")
            writer.WriteEndElement()
            writer.WriteStartElement("default_qauntity")
            writer.WriteRaw(DEF_QUANTITY.ToString())
            writer.WriteEndElement()
            writer.WriteStartElement("default_qauntity_caption")
            writer.WriteEndElement()

            ' thumbx and thumby are empty, so Load cannot convert them and takes the shop's
            ' thumbnail size, or zero without ShopData.
            writer.WriteStartElement("image")
            writer.WriteAttributeString("file", "")
            writer.WriteAttributeString("alt", "")
            writer.WriteAttributeString("thumbx", "")
            writer.WriteAttributeString("thumby", "")
            writer.WriteAttributeString("thumbaspect", "X")
            writer.WriteEndElement()

            writer.WriteStartElement("template")
            writer.WriteEndElement()

            ' Each hotspot starts as a single raw space rather than an empty element.
            writer.WriteStartElement("hot_spot")
            writer.WriteStartElement("hotspot1")
            writer.WriteRaw(" ")
            writer.WriteEndElement()
            writer.WriteStartElement("hotspot2")
            writer.WriteRaw(" ")
            writer.WriteEndElement()
            writer.WriteStartElement("hotspot3")
            writer.WriteRaw(" ")
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("categories")
            ' The parent id is written raw, so it is not escaped. A quote or & in the parent file
            ' name would make the later Load in this method throw.
            writer.WriteRaw("<category id=""" & _pfilename & """ />")
            writer.WriteEndElement()

            writer.WriteStartElement("linked_products")
            writer.WriteEndElement()

            writer.WriteStartElement("special_offer")
            writer.WriteEndElement()

            writer.WriteStartElement("remove_date")
            writer.WriteEndElement()
            writer.WriteStartElement("remove_date_value")
            writer.WriteEndElement()

            ' Each of the four sets starts with no options and with custom, name and exclude all
            ' "0". These are the elements Load hands to OptionDetails.
            writer.WriteStartElement("option_set1")
            writer.WriteAttributeString("custom", "0")
            writer.WriteAttributeString("name", "0")
            writer.WriteAttributeString("exclude", "0")
            writer.WriteEndElement()

            writer.WriteStartElement("option_set2")
            writer.WriteAttributeString("custom", "0")
            writer.WriteAttributeString("name", "0")
            writer.WriteAttributeString("exclude", "0")
            writer.WriteEndElement()

            writer.WriteStartElement("option_set3")
            writer.WriteAttributeString("custom", "0")
            writer.WriteAttributeString("name", "0")
            writer.WriteAttributeString("exclude", "0")
            writer.WriteEndElement()

            writer.WriteStartElement("option_set4")
            writer.WriteAttributeString("custom", "0")
            writer.WriteAttributeString("name", "0")
            writer.WriteAttributeString("exclude", "0")
            writer.WriteEndElement()

            writer.WriteStartElement("UserKeys")
            writer.WriteEndElement()

            writer.WriteStartElement("apply_shipping")
            writer.WriteEndElement()

            ' peritem and perweight start at "0" so that Load can parse them. The enabled
            ' attribute is not read by Load, but it survives Save because Save edits the loaded
            ' file.
            writer.WriteStartElement("shipping")
            writer.WriteAttributeString("peritem", "0")
            writer.WriteAttributeString("perweight", "0")
            writer.WriteAttributeString("enabled", "1")
            writer.WriteEndElement()

            writer.WriteStartElement("version")
            writer.WriteRaw(XML_CURRENT_VERSION)
            writer.WriteEndElement()

            writer.WriteEndElement()

            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()
            writer = Nothing
            ShopHelper.addEncoding(_fileName)

            ' Reparsing and rewriting through XmlDocument makes malformed output from the raw
            ' writes throw here, before the parent category file is touched.
            Dim tempDoc As New XmlDocument()
            tempDoc.XmlResolver = Nothing
            tempDoc.Load(_fileName)
            tempDoc.Save(_fileName)

            tempDoc = New XmlDocument()
            tempDoc.XmlResolver = Nothing
            ' Adds <product id="p12"/> under the parent's products element and saves the parent
            ' file in place.
            tempDoc.Load(_parentFilename)
            Dim _catRoot As XmlNode = tempDoc.DocumentElement
            Dim _oProduct As XmlNode = tempDoc.CreateElement("product")
            Dim _idatt As XmlAttribute = tempDoc.CreateAttribute("id")
            Dim _tempfile As String = _fileName

            _tempfile = _tempfile.Remove(0, _tempfile.LastIndexOf("\") + 1)
            _idatt.Value = _tempfile.Remove(_tempfile.Length - 4, 4)
            _oProduct.Attributes.Append(_idatt)
            Dim _productFound As Boolean = False
            For Each _prod As XmlNode In _catRoot.SelectSingleNode("products").ChildNodes
                If _prod.Attributes.GetNamedItem("id").Equals(_idatt.Value) Then _productFound = True
            Next
            If Not _productFound Then
                _catRoot.SelectSingleNode("products").AppendChild(_oProduct)
            End If
            tempDoc.Save(_parentFilename)
            tempDoc = Nothing
        End Sub
        ''' <summary>
        ''' _catFile is the full path of a category file. A path containing "False.xml" is ignored.
        ''' The product's id is myFilename without ".xml", so "p12.xml" becomes "p12". The category
        ''' file is saved, but this product's own file is not, so Save must run to persist the new
        ''' entry in myCategories.
        ''' </summary>
        Public Sub AddToCategory(ByVal _catFile As String, ByVal _addToMainView As String)
            If _catFile.Contains("False.xml") Then Return
            Dim tempDoc As New XmlDocument()
            tempDoc.XmlResolver = Nothing
            tempDoc.Load(_catFile)
            Dim _catRoot As XmlNode = tempDoc.DocumentElement
            Dim _pRoot As XmlNode = _catRoot.SelectSingleNode("products")
            Dim _oProduct As XmlNode = tempDoc.CreateElement("product")
            Dim _idatt As XmlAttribute = tempDoc.CreateAttribute("id")
            Dim _tempstring As String = myFilename.Replace(".xml", "")
            If _tempstring.IndexOf("\") = 0 Then
                _tempstring = _tempstring.Remove(0, _tempstring.LastIndexOf("\") + 1)
                _tempstring = _tempstring.Remove(_tempstring.Length - 4, 4)
            End If
            _idatt.Value = _tempstring
            _oProduct.Attributes.Append(_idatt)
            ' Compares only the first attribute of each product entry, taking it to be the id. If
            ' the id is already listed, nothing is written and myCategories and NewCatAdded stay
            ' unchanged.
            For Each _prod As XmlNode In _catRoot.SelectSingleNode("products").ChildNodes
                If _prod.Attributes(0).InnerText = _tempstring Then
                    Return
                End If
            Next
            _pRoot.AppendChild(_oProduct)
            tempDoc.Save(_catFile)
            NewCatAdded = True
            tempDoc = Nothing
            Dim catTreeNode As TreeNode
            If Not _addToMainView = "" Then
                catTreeNode = New TreeNode(_addToMainView, 4, 5)
                catTreeNode.Tag = _pRoot.Value & "\dat\" & myFilename & ".xml"
            End If
            tempDoc = Nothing
            ' "C:\shop\dat\cat3.xml" is reduced to "cat3" before it is added to the in-memory
            ' list.
            _catFile = _catFile.Remove(0, _catFile.LastIndexOf("\") + 1)
            _catFile = _catFile.Replace(".xml", "")
            myCategories.Add(_catFile)
        End Sub
        ''' <summary>
        ''' Rewrites only the hot_spot element, replacing every occurrence of _oldName with _newName
        ''' in the three hotspots. The file is this product's own (GetFileName). The hotspots in memory are not
        ''' changed. The "]]&gt;" rule from Save applies here too.
        ''' </summary>
        Friend Sub saveHotspotsOnlyOnALTChange(ByVal _oldName As String, ByVal _newName As String)
            Dim xmlDoc As New XmlDocument()
            xmlDoc.XmlResolver = Nothing
            ' Opens myPath + myFilename, which is the same file Save writes.
            xmlDoc.Load(GetFileName())
            Dim xmlRoot As XmlNode = xmlDoc.SelectSingleNode("/product/hot_spot")
            xmlRoot.RemoveAll()
            Dim myFragment As XmlDocumentFragment = xmlDoc.CreateDocumentFragment()
            ' String.Replace is ordinal and case-sensitive, and every occurrence is replaced. An
            ' empty _oldName makes Replace throw ArgumentException before anything is saved,
            ' leaving the file unchanged.
            myFragment.InnerXml = "<hotspot1><![CDATA[" & Me.GetHotspot1().Replace(_oldName, _newName) & "]]></hotspot1>" & vbCrLf & _
                "<hotspot2><![CDATA[" & GetHotspot2().Replace(_oldName, _newName) & "]]></hotspot2>" & vbCrLf & _
                "<hotspot3><![CDATA[" & GetHotspot3().Replace(_oldName, _newName) & "]]></hotspot3>" & vbCrLf
            Dim fragmentContents As String = "<hotspot1><![CDATA[" & Me.GetHotspot1().Replace(_oldName, _newName) & "]]></hotspot1>" & vbCrLf & _
                "<hotspot2><![CDATA[" & GetHotspot2().Replace(_oldName, _newName) & "]]></hotspot2>" & vbCrLf & _
                "<hotspot3><![CDATA[" & GetHotspot3().Replace(_oldName, _newName) & "]]></hotspot3>" & vbCrLf

            xmlRoot.AppendChild(myFragment)
            xmlDoc.Save(GetFileName())
            xmlDoc = Nothing
        End Sub

        Friend Sub SetImageAltText(ByVal _text As String)
            myImageAltText = _text
        End Sub
        ''' <summary>
        ''' If no alt text is set and the image path has a backslash after its first character, the
        ''' file name becomes the alt text: "C:\img\shoe.jpg" gives "shoe.jpg". The getter stores
        ''' this in the field, so the next Save writes it. A Nothing field counts as "" here.
        ''' </summary>
        Friend Function GetImageAltText() As String
            If myImageAltText = "" AndAlso GetImage.LastIndexOf("\") > 0 Then myImageAltText = GetImage.Remove(0, GetImage.LastIndexOf("\") + 1)
            Return myImageAltText
        End Function

        Friend Sub SetShopkeeperID(ByVal _text As String)
            shopkeeper_id = _text
        End Sub

        Friend Function GetShopkeeperID() As String
            If shopkeeper_id = "" Then Return GetUniqueID()
            Return shopkeeper_id
        End Function
        ''' <summary>
        ''' Upper-cases first and then removes ".XML", so "p12.xml" gives "P12". The extension is
        ''' removed whatever its case, and wherever it appears in the name.
        ''' </summary>
        Friend Function GetUniqueID() As String
            Return GetFileName(False).ToUpper.Replace(".XML", "")
        End Function

        Friend Sub SetHotspot1(ByVal _value As String)
            hot_spot1 = _value
        End Sub
        Friend Sub SetHotspot2(ByVal _value As String)
            hot_spot2 = _value
        End Sub
        Friend Sub SetHotspot3(ByVal _value As String)
            hot_spot3 = _value
        End Sub
        Friend Function GetHotspot1() As String
            Return hot_spot1
        End Function
        Friend Function GetHotspot2() As String
            Return hot_spot2
        End Function
        Friend Function GetHotspot3() As String
            Return hot_spot3
        End Function

        ''' <summary>
        ''' A path that exists is kept as given. Otherwise, the file name after the last backslash
        ''' is tried in GoApplication.ShopData's default image folder: a missing "D:\old\shoe.jpg"
        ''' becomes "&lt;default&gt;\shoe.jpg" when that file exists. If GoApplication.ShopData is
        ''' Nothing, the Catch keeps the name as given.
        ''' </summary>
        Friend Sub SetImage(ByVal _imageName As String)
            If File.Exists((_imageName)) Then
                myImage = _imageName
            Else
                Try
                    Dim _checkString As String = _imageName.Remove(0, _imageName.LastIndexOf("\") + 1)
                    If File.Exists(GoApplication.ShopData.GetDefaultImagePath & "\" & _checkString) Then
                        myImage = GoApplication.ShopData.GetDefaultImagePath & "\" & _checkString
                    Else
                        myImage = _imageName
                    End If
                Catch ex As Exception
                    myImage = _imageName
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Downloads the URL, decodes it as an image and saves it as JPEG into the shop's images
        ''' folder, under the URL's last segment. A "logo.png" URL therefore gives a file named
        ''' logo.png that holds JPEG data. An existing file of that name is replaced. Any failure
        ''' returns "".
        ''' </summary>
        Private Function LocalWebImage(ByVal ImageURL As String) As String
            Dim url As String = Trim(ImageURL)
            Dim retVal As String = ""
            Dim Path As String = ""
            Path = ImageURL.Remove(0, ImageURL.LastIndexOf("/") + 1)
            Path = GoApplication.ShopData.GetFilePath & "images\" & Path

            Try
                If Not url.ToLower.StartsWith("http://") Then url = "http://" & url
                Dim wr As System.Net.WebClient = New System.Net.WebClient
                Dim ms As MemoryStream = New MemoryStream(wr.DownloadData(url))


                If File.Exists(Path) Then File.Delete(Path)

                Dim fs As FileStream = File.Create(Path)
                Dim bit As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                bit.Save(fs, System.Drawing.Imaging.ImageFormat.Jpeg)
                ms.Close()
                fs.Close()
                retVal = Path

            Catch ex As Exception
                retVal = ""
            End Try

            Return retVal
        End Function
        Friend Function GetImage() As String
            If (myImage.ToUpper.StartsWith("HTTP://")) Then
                myImage = LocalWebImage(myImage)
            End If
            Return myImage
        End Function
        Friend Sub SetThumbX(ByVal _Thumbx As Decimal)
            ThumbX = _Thumbx
        End Sub
        Friend Function GetThumbX() As Decimal
            Return ThumbX
        End Function
        Friend Sub SetThumbY(ByVal _Thumby As Decimal)
            ThumbY = _Thumby
        End Sub
        Friend Function GetThumbY() As Decimal
            Return ThumbY
        End Function
        Friend Sub SetThumbAspect(ByVal _Aspect As String)
            ThumbAspect = _Aspect
        End Sub
        Friend Function GetThumbAspect() As String
            Return ThumbAspect
        End Function
        Friend Sub SetShippingPriceAdjustment(ByVal _price As Decimal)
            price_adjustment = _price
        End Sub
        Friend Function GetShippingPriceAdjustment() As Decimal
            Return price_adjustment
        End Function
        ''' <summary>
        ''' Kept as text. Load reads it from the shipping perweight attribute and Save writes it
        ''' back unparsed.
        ''' </summary>
        Friend Sub SetShippingPerWeight(ByVal _weight As String)
            perweight = _weight
        End Sub
        Friend Function GetShippingPerWeight() As String
            Return perweight
        End Function

        ''' <summary>
        ''' Load does not read the air and surface zone prices and adjustments, and Save does not
        ''' write them, so they exist only while this object does.
        ''' </summary>
        Friend Function GetAirZone1Price() As String
            Return air_zone1_price
        End Function
        Friend Function GetAirZone2Price() As String
            Return air_zone2_price
        End Function
        Friend Function GetAirZone3Price() As String
            Return air_zone3_price
        End Function
        Friend Function GetSurfaceZone1Price() As String
            ' Both an empty and a Nothing field return "0", since VB compares Nothing equal to "".
            ' The other zone getters return their field as stored.
            If surface_zone1_price = "" Then Return "0"
            Return surface_zone1_price
        End Function
        Friend Function GetSurfaceZone2Price() As String
            Return surface_zone2_price
        End Function
        Friend Function GetSurfaceZone3Price() As String
            Return surface_zone3_price
        End Function
        Friend Sub SetAirZone1Price(ByVal _price As String)
            air_zone1_price = _price
        End Sub
        Friend Sub SetAirZone2Price(ByVal _price As String)
            air_zone2_price = _price
        End Sub
        Friend Sub SetAirZone3Price(ByVal _price As String)
            air_zone3_price = _price
        End Sub
        Friend Sub SetSurfaceZone1Price(ByVal _price As String)
            surface_zone1_price = _price
        End Sub
        Friend Sub SetSurfaceZone2Price(ByVal _price As String)
            surface_zone2_price = _price
        End Sub
        Friend Sub SetSurfaceZone3Price(ByVal _price As String)
            surface_zone3_price = _price
        End Sub


        Friend Function GetAirZone1Adj() As String
            Return air_zone1_adj
        End Function
        Friend Function GetAirZone2Adj() As String
            Return air_zone2_adj
        End Function
        Friend Function GetAirZone3Adj() As String
            Return air_zone3_adj
        End Function
        Friend Function GetSurfaceZone1Adj() As String
            Return surface_zone1_adj
        End Function
        Friend Function GetSurfaceZone2Adj() As String
            Return surface_zone2_adj
        End Function
        Friend Function GetSurfaceZone3Adj() As String
            Return surface_zone3_adj
        End Function
        Friend Sub SetAirZone1Adj(ByVal _price As String)
            air_zone1_adj = _price
        End Sub
        Friend Sub SetAirZone2Adj(ByVal _price As String)
            air_zone2_adj = _price
        End Sub
        Friend Sub SetAirZone3Adj(ByVal _price As String)
            air_zone3_adj = _price
        End Sub
        Friend Sub SetSurfaceZone1Adj(ByVal _price As String)
            surface_zone1_adj = _price
        End Sub
        Friend Sub SetSurfaceZone2Adj(ByVal _price As String)
            surface_zone2_adj = _price
        End Sub
        Friend Sub SetSurfaceZone3Adj(ByVal _price As String)
            surface_zone3_adj = _price
        End Sub

        ''' <summary>
        ''' Option set 1 means whatever OptionsList holds at index 0, and sets 2 to 4 use indexes 1
        ''' to 3. After UpdateOption reorders the list, these numbers follow the new order. Before
        ''' Load they throw NullReferenceException, and ArgumentOutOfRangeException if the list is
        ''' shorter.
        ''' </summary>
        Friend Function GetOption1Excluded() As Boolean
            Return getOptionByIndex(0).Excluded
        End Function
        Friend Function GetOptionList1() As PelradexLibrary.Collections.KeyedList
            Return getOptionByIndex(0).Options
        End Function
        Friend Function GetOptionList1Name() As String
            Return getOptionByIndex(0).Name
        End Function
        Friend Function GetOptionList1Custom() As Boolean
            Return getOptionByIndex(0).CustomList
        End Function
        Friend Sub SetOption1Excluded(ByVal _value As Boolean)
            getOptionByIndex(0).Excluded = _value
        End Sub
        Friend Sub SetOptionList1(ByVal _optionList As PelradexLibrary.Collections.KeyedList)
            getOptionByIndex(0).Options = _optionList
        End Sub
        Friend Sub SetOptionList1Name(ByVal _optionListName As String)
            getOptionByIndex(0).Name = _optionListName
        End Sub
        Friend Sub SetOption1ListCustom(ByVal _custom As Boolean)
            getOptionByIndex(0).CustomList = _custom
        End Sub

        ''' <summary>
        ''' Index 1 of OptionsList, saved as option_set2 unless the list is reordered.
        ''' </summary>
        Friend Function GetOptionList2() As PelradexLibrary.Collections.KeyedList
            Return getOptionByIndex(1).Options
        End Function
        Friend Function GetOption2Excluded() As Boolean
            Return getOptionByIndex(1).Excluded
        End Function
        Friend Function GetOptionList2Name() As String
            Return getOptionByIndex(1).Name
        End Function
        Friend Function GetOptionList2Custom() As Boolean
            Return getOptionByIndex(1).CustomList
        End Function
        Friend Sub SetOptionList2(ByVal _optionList As PelradexLibrary.Collections.KeyedList)
            getOptionByIndex(1).Options = _optionList
        End Sub
        Friend Sub SetOption2Excluded(ByVal _value As Boolean)
            getOptionByIndex(1).Excluded = _value
        End Sub
        Friend Sub SetOption2ListCustom(ByVal _custom As Boolean)
            getOptionByIndex(1).CustomList = _custom
        End Sub
        Friend Sub SetOptionList2Name(ByVal _optionListName As String)
            getOptionByIndex(1).Name = _optionListName
        End Sub

        ''' <summary>
        ''' Index 2 of OptionsList, saved as option_set3 unless the list is reordered.
        ''' </summary>
        Friend Function GetOption3Excluded() As Boolean
            Return getOptionByIndex(2).Excluded
        End Function
        Friend Function GetOptionList3() As PelradexLibrary.Collections.KeyedList
            Return getOptionByIndex(2).Options
        End Function
        Friend Function GetOptionList3Name() As String
            Return getOptionByIndex(2).Name
        End Function
        Friend Function GetOptionList3Custom() As Boolean
            Return getOptionByIndex(2).CustomList
        End Function
        Friend Sub SetOptionList3(ByVal _optionList As PelradexLibrary.Collections.KeyedList)
            getOptionByIndex(2).Options = _optionList
        End Sub
        Friend Sub SetOption3Excluded(ByVal _value As Boolean)
            getOptionByIndex(2).Excluded = _value
        End Sub
        Friend Sub SetOption3ListCustom(ByVal _custom As Boolean)
            getOptionByIndex(2).CustomList = _custom
        End Sub
        Friend Sub SetOptionList3Name(ByVal _optionListName As String)
            getOptionByIndex(2).Name = _optionListName
        End Sub

        ''' <summary>
        ''' Index 3 of OptionsList, saved as option_set4 unless the list is reordered.
        ''' </summary>
        Friend Function GetOption4Excluded() As Boolean
            Return getOptionByIndex(3).Excluded
        End Function
        Friend Function GetOptionList4() As PelradexLibrary.Collections.KeyedList
            Return getOptionByIndex(3).Options
        End Function
        Friend Function GetOptionList4Name() As String
            Return getOptionByIndex(3).Name
        End Function
        Friend Function GetOptionList4Custom() As Boolean
            Return getOptionByIndex(3).CustomList
        End Function
        Friend Sub SetOptionList4(ByVal _optionList As PelradexLibrary.Collections.KeyedList)
            getOptionByIndex(3).Options = _optionList
        End Sub
        Friend Sub SetOption4Excluded(ByVal _value As Boolean)
            getOptionByIndex(3).Excluded = _value
        End Sub
        Friend Sub SetOption4ListCustom(ByVal _custom As Boolean)
            getOptionByIndex(3).CustomList = _custom
        End Sub
        Friend Sub SetOptionList4Name(ByVal _optionListName As String)
            getOptionByIndex(3).Name = _optionListName
        End Sub


        ''' <summary>
        ''' Moves the items rather than copying them, since a ListViewItem can belong to only one
        ''' ListView at a time. Afterwards myLinks is empty, so a Save before SetLinks(ListView)
        ''' hands them back writes no linked products.
        ''' </summary>
        Friend Sub GetLinks(ByRef _parent As ListView)
            For Each lvi As ListViewItem In Me.myLinks.Items
                Me.myLinks.Items.Remove(lvi)
                _parent.Items.Add(lvi)
            Next
        End Sub

        ''' <summary>
        ''' An id ending in ".xml" is shown by the product name read from that file. Any other id is
        ''' cut at its first dot and shown as is: "p7.old" shows "p7". The Tag keeps the folder, so
        ''' Save can take the id back from after the last backslash. A link element without an id
        ''' throws.
        ''' </summary>
        Private Sub SetLinks(ByVal _inNode As XmlNode)
            myLinks = New ListView
            For Each _node As XmlNode In _inNode.ChildNodes
                Dim prodID As String = _node.Attributes.GetNamedItem("id").Value
                Dim lvi As ListViewItem
                If prodID.EndsWith(".xml") Then
                    lvi = New ListViewItem(GetXml.GetNameFromXML(myPath & "\" & prodID))
                Else
                    If prodID.IndexOf(".") <> -1 Then
                        prodID = prodID.Substring(0, prodID.IndexOf("."))
                    End If
                    lvi = New ListViewItem(prodID)
                End If
                lvi.Tag = myPath & "\" & prodID
                myLinks.Items.Add(lvi)
            Next
        End Sub



        ''' <summary>
        ''' Appends the editor's items to myLinks without clearing it first. The expected round trip
        ''' is GetLinks into the editor, then SetLinks back; calling this twice duplicates links.
        ''' </summary>
        Friend Sub SetLinks(ByVal _lv As ListView)
            For Each lvi As ListViewItem In _lv.Items
                _lv.Items.Remove(lvi)
                myLinks.Items.Add(lvi)
            Next
        End Sub


        ''' <summary>
        ''' Each entry is a bare id such as "cat3", loaded as "cat3.xml" beside this product. The item text is the
        ''' category's root element name. The second list gets a clone, because one item cannot be
        ''' in two ListViews.
        ''' </summary>
        Public Sub GetMyCategories(ByRef _realSourceList As ListView, ByRef _realCopy As ListView)
            Dim catDocument As New XmlDocument()
            catDocument.XmlResolver = Nothing
            For Each cat As String In myCategories
                ' A missing or malformed category file throws out of this method, leaving the
                ' items added so far in both lists.
                catDocument.Load(myPath & cat & ".xml")
                Dim lvi As New ListViewItem(catDocument.DocumentElement.LocalName)
                lvi.Tag = cat
                _realSourceList.Items.Add(lvi)
                _realCopy.Items.Add(lvi.Clone)
            Next
            catDocument = Nothing
        End Sub
        ''' <summary>
        ''' Returns the field itself, not a copy. Changes a caller makes to the list change this
        ''' product's categories.
        ''' </summary>
        Public Function GetMyCategories() As ArrayList
            Return myCategories
        End Function
        ''' <summary>
        ''' Joins the ids with a trailing semicolon: "cat3" and "cat7" give "cat3;cat7;". An empty
        ''' list gives "".
        ''' </summary>
        Friend Function GetExportCategories() As String
            Dim result As String = ""
            Dim _cats As ArrayList = GetMyCategories()
            For Each _cat As String In _cats
                result = result & _cat & ";"
            Next
            Return result
        End Function
        ''' <summary>
        ''' Double quotes are stored as two apostrophes. The replace in GetName changes nothing once
        ''' this setter has run, since the field then holds no quotes.
        ''' </summary>
        Friend Sub SetName(ByVal _name As String)
            name = _name.Replace(Chr(34), "''")
        End Sub
        Friend Function GetBarName() As String
            Return _barname
        End Function
        Friend Function GetName() As String
            Return name.Replace(Chr(34), "''")
        End Function
        Private Sub SetID(ByVal _id As String)
            id = _id
        End Sub
        Friend Function GetID() As String
            Return id
        End Function
        Public Sub SetProductNameCaption(ByVal _caption As String)
            product_caption = _caption
        End Sub
        Public Function GetProductNameCaption() As String
            Return product_caption
        End Function
        Public Sub SetPrice(ByVal _price As Decimal)
            price = _price
        End Sub
        Public Function GetPrice() As Decimal
            Return price
        End Function
        ''' <summary>
        ''' Treats the price as net: 10 at a rate of 20 gives 10 + 2 = 12. The rate comes from
        ''' GetTaxRate, and tax exemption is not considered.
        ''' </summary>
        Public Function GetGrossPrice() As Decimal
            Dim myGrossValue As Decimal = 0.0
            Dim myTaxValue As Decimal = 0.0
            myGrossValue = price
            myTaxValue = price * (GetTaxRate() / 100)
            Return myGrossValue + myTaxValue
        End Function
        ''' <summary>
        ''' Treats the price as gross: 12 at a rate of 20 gives 12 / 1.2 = 10, the inverse of
        ''' GetGrossPrice.
        ''' </summary>
        Public Function GetNettPrice() As Decimal
            Dim myTaxFactor As Decimal = 0.0
            myTaxFactor = (GetTaxRate() / 100) + 1
            Return price / myTaxFactor
        End Function
        Public Sub SetPriceCaption(ByVal _caption As String)
            price_caption = _caption
        End Sub
        Public Function GetPriceCaption() As String
            Return price_caption
        End Function
        ''' <summary>
        ''' Quotes become two apostrophes, the same rule SetName uses. The description, its caption
        ''' and the keywords follow it as well.
        ''' </summary>
        Public Sub SetShortDescription(ByVal _desc As String)
            short_description = _desc.Replace(Chr(34), "''")
        End Sub
        Public Function GetShortDescription() As String
            Return short_description.Replace(Chr(34), "''")
        End Function
        Public Sub SetShortDescriptionCaption(ByVal _desc As String)
            short_description_caption = _desc
        End Sub
        Public Function GetShortDescriptionCaption() As String
            Return short_description_caption
        End Function

        Public Sub SetDescriptionCaption(ByVal _desc As String)
            description_caption = _desc.Replace(Chr(34), "''")
        End Sub

        Public Function GetDescriptionCaption() As String
            Return description_caption.Replace(Chr(34), "''")
        End Function

        ''' <summary>
        ''' Only setting True marks the tree for repopulation. Clearing the flag does not.
        ''' </summary>
        Public Sub SetExclude(ByVal _exclude As Boolean)
            exclude = _exclude
            If _exclude Then Redrawtree()
        End Sub
        Public Function GetExclude() As Boolean
            Return exclude
        End Function
        Public Sub SetOutOfStock(ByVal _value As Boolean)
            out_of_stock = _value
        End Sub
        Public Function GetOutOfStock() As Boolean
            Return out_of_stock
        End Function

        Public Sub SetOutOfStockCaption(ByVal _value As String)
            out_of_stock_caption = _value
        End Sub
        Public Function GetOutOfStockCaption() As String
            Return out_of_stock_caption
        End Function

        Friend Function GetKeywords() As String
            Return keywords.Replace(Chr(34), "''")
        End Function
        Friend Sub SetKeywords(ByVal _keywords As String)
            keywords = _keywords.Replace(Chr(34), "''")
        End Sub
        Friend Function GetMetatitle() As String
            Return meta_title
        End Function
        Friend Sub SetMetatitle(ByVal _title As String)
            meta_title = _title
        End Sub
        Friend Function GetMetadescription() As String
            Return meta_description
        End Function
        Friend Sub SetMetadescription(ByVal _desc As String)
            meta_description = _desc
        End Sub
        Public Sub SetDescription(ByVal _desc As String)
            product_description = _desc.Replace(Chr(34), "''")
        End Sub
        Public Function GetDescription() As String
            Return product_description.Replace(Chr(34), "''")
        End Function
        ''' <summary>
        ''' Replaces the list with the id attributes in document order. A category element without
        ''' an id throws.
        ''' </summary>
        Friend Sub SetCategories(ByVal _catNode As XmlNode)
            myCategories = New ArrayList()
            For Each cat As XmlNode In _catNode.ChildNodes
                myCategories.Add(cat.Attributes.GetNamedItem("id").Value)
            Next
        End Sub
        ''' <summary>
        ''' Normalizes the caller's list in place and then adopts that same list, so caller and
        ''' product share it afterwards. "C:\shop\dat\cat3.xml" becomes "cat3". Replace removes
        ''' every ".xml" in the string, not only a final one.
        ''' </summary>
        Friend Sub SetCategories(ByVal _categories As ArrayList)
            Dim tempStr As String
            Dim i As Integer = 0
            While i < _categories.Count
                tempStr = _categories.Item(i).ToString
                If tempStr.IndexOf("\") <> -1 Then
                    tempStr = tempStr.Remove(0, tempStr.LastIndexOf("\") + 1)
                End If
                If tempStr.EndsWith(".xml") Then
                    tempStr = tempStr.Replace(".xml", "")
                End If
                _categories.Item(i) = tempStr
                i += 1
            End While
            myCategories = _categories
        End Sub
        Friend Function GetCategories() As ArrayList
            Return myCategories
        End Function
        ''' <summary>
        ''' True when the product has no categories, including when the list is Nothing, since
        ''' CategoryCount returns 0 then.
        ''' </summary>
        Friend Function OnlyChild() As Boolean
            If CategoryCount() < 1 Then
                Return True
            End If
            Return False
        End Function
        ''' <summary>
        ''' The argument is reduced the same way as in SetCategories: "C:\shop\dat\cat3.xml" becomes
        ''' "cat3". Every matching entry is removed, duplicates included. The change stays in memory
        ''' unless the overload with _save is used.
        ''' </summary>
        Friend Sub RemoveCategory(ByVal _Catfile As String)
            Dim tempString As String = _Catfile.Replace("\\", "\")
            tempString = tempString.Remove(0, tempString.LastIndexOf("\") + 1)
            tempString = tempString.Replace(".xml", "")
            Dim _tempArray As ArrayList = New ArrayList()
            For Each _str As String In GetCategories()
                If Not _str = tempString Then
                    _tempArray.Add(_str)
                End If
            Next
            SetCategories(_tempArray)
        End Sub
        Friend Sub RemoveCategory(ByVal _Catfile As String, ByVal _save As Boolean)
            RemoveCategory(_Catfile)
            If _save Then
                Save()
            End If
        End Sub
        ''' <summary>
        ''' Position is 1-based, and any earlier copy of the id is dropped. For example, [a,b,c]
        ''' with x at 2 gives [a,x,b,c], and [a,x,b] with x at 1 gives [x,a,b]. A position below 1
        ''' or past the list puts the id at the end.
        ''' </summary>
        Friend Sub AddCategory(ByVal _Catfile As String, ByVal position As Integer)
            Dim tempString As String = _Catfile.Replace("\\", "\")
            tempString = tempString.Remove(0, tempString.LastIndexOf("\") + 1)
            tempString = tempString.Replace(".xml", "")

            Dim currentPosition As Integer
            Dim _tempArray As ArrayList = New ArrayList()
            currentPosition = 1
            Dim foundposition As Boolean = False
            For Each _str As String In GetCategories()
                If currentPosition = position Then
                    _tempArray.Add(tempString)
                    foundposition = True
                End If
                If Not _str = tempString Then
                    _tempArray.Add(_str)
                End If
                currentPosition = currentPosition + 1
            Next
            If Not foundposition Then
                _tempArray.Add(tempString)
            End If

            SetCategories(_tempArray)
        End Sub
        Friend Sub AddCategory(ByVal _Catfile As String, ByVal position As Integer, ByVal _save As Boolean)
            AddCategory(_Catfile, position)
            If _save Then
                Save()
            End If
        End Sub
        ''' <summary>
        ''' The Catch covers a Nothing list, as after Dispose, and reports zero.
        ''' </summary>
        Friend Function CategoryCount() As Integer
            Dim count As Integer
            Try
                count = myCategories.Count
            Catch ex As Exception
                count = 0
            End Try
            Return count
        End Function

        Public Sub SetDefaultQauntity(ByVal _qauntity As Integer)
            ' A quantity of 0 is stored as 1, while negative values are kept. Load relies on this
            ' for files that hold "0".
            If _qauntity = 0 Then _qauntity = 1
            default_qauntity = _qauntity
        End Sub
        Public Function GetDefaultQauntity() As Integer
            Return default_qauntity
        End Function

        Public Sub SetDefaultQauntityCaption(ByVal _caption As String)
            default_qauntity_caption = _caption
        End Sub

        Public Function GetDefaultQauntityCaption() As String
            Return default_qauntity_caption
        End Function

        Friend Sub SetShippingApply(ByVal _value As Boolean)
            shipping_apply = _value
        End Sub
        Friend Function GetShippingApply() As Boolean
            Return shipping_apply
        End Function


        Friend Sub SetTaxRate(ByVal _rate As Decimal)
            tax_rate = _rate
        End Sub
        ''' <summary>
        ''' Looks the rate up by tax name in GoApplication.ShopData on every call. The value given
        ''' to SetTaxRate is not used here.
        ''' </summary>
        Friend Function GetTaxRate() As Decimal
            Return GoApplication.ShopData.GetTaxRateByName(GetTaxRateName())

        End Function
        ''' <summary>
        ''' Splits a full path: "C:\shop\dat\p12.xml" gives "p12.xml" and "C:\shop\dat\". Unlike the
        ''' constructors, it does not add ".xml". A path without a backslash makes Substring throw
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Friend Sub SetFilename(ByVal _filename As String)
            If _filename.Equals("") Then
                myFilename = ""
                myPath = ""
            Else
                myFilename = _filename.Remove(0, _filename.LastIndexOf("\") + 1)
                myPath = _filename.Substring(0, _filename.LastIndexOf("\")) + "\"
            End If
        End Sub

        ''' <summary>
        ''' Joins the two fields without adding a separator, so it relies on myPath ending in a
        ''' backslash, as set by the constructors and SetFilename.
        ''' </summary>
        Friend Function GetFileName(Optional ByVal _withPath As Boolean = True) As String

            If _withPath Then
                Return myPath + myFilename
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

        ''' <summary>
        ''' Returns zero without ShopData and for exempt products. An empty tax name takes the
        ''' shop's default rate; otherwise the rate comes from GetTaxRate. The result is rounded to
        ''' two places with Math.Round's default to-even rule: 10.25 at 10 percent gives 1.025,
        ''' which rounds to 1.02.
        ''' </summary>
        Friend Function GetPublisherTax() As Decimal
            If Me.ShopData Is Nothing Then
                Return Decimal.Zero
            End If
            Dim _TaxRateName As String = GetTaxRateName()
            Dim _TaxRate As Decimal = GetTaxRate()
            Dim basePrice As Decimal = GetPrice() 'The price with tax added.
            Dim tax As Decimal = Nothing
            If GetTaxExempt() Then
                tax = Nothing
            Else
                If _TaxRateName = "" Then
                    _TaxRateName = Me.ShopData.GetDefaultTaxName
                    _TaxRate = Me.ShopData.GetDefaultTaxRate
                End If
                tax = Math.Round((basePrice * (_TaxRate / 100)), 2)
            End If
            Return tax
        End Function

        ''' <summary>
        ''' Follows the same choice of rate as GetPublisherTax but returns the rate itself: zero for
        ''' exempt products or without ShopData, and the shop's default when the tax name is empty.
        ''' </summary>
        Friend Function GetPublisherTaxRate() As Decimal
            If Me.ShopData Is Nothing Then
                Return Decimal.Zero
            End If
            Dim _TaxRateName As String = GetTaxRateName()
            Dim _TaxRate As Decimal = GetTaxRate()
            Dim basePrice As Decimal = GetPrice()  'The price with tax added.
            Dim tax As Decimal = Nothing
            If GetTaxExempt() Then
                tax = Nothing
            Else
                If _TaxRateName = "" Then
                    _TaxRate = Me.ShopData.GetDefaultTaxRate
                End If
                tax = _TaxRate
            End If
            Return tax
        End Function
        ''' <summary>
        ''' Returns zero with or without ShopData.
        ''' </summary>
        Friend Function GetPublisherShipping() As Decimal
            If Me.ShopData Is Nothing Then
                Return Decimal.Zero
            End If
            Return Decimal.Zero
        End Function
        Friend Sub SetTaxRateName(ByVal _rate As String)
            tax_rate_name = _rate
        End Sub
        Friend Function GetTaxRateName() As String
            Return tax_rate_name
        End Function
        Public Sub SetTaxExempt(ByVal _exemptionStatus As Boolean)
            tax_exempt = _exemptionStatus
        End Sub
        Public Function GetTaxExempt() As Boolean
            Return tax_exempt
        End Function
        Public Sub SetTaxExemptionCaption(ByVal _caption As String)
            tax_exempt_caption = _caption
        End Sub
        Public Function GetTaxExemptionCaption() As String
            Return tax_exempt_caption
        End Function

        Public Sub SetRemoveDate(ByVal _removalDate As String)
            removal_date = _removalDate
        End Sub
        Public Function GetRemoveDate() As String
            Return removal_date
        End Function

        Public Sub SetRemovedDateValue(ByVal _caption As String)
            removal_date_value = _caption
        End Sub
        Public Function GetRemoveDateValue() As String
            Return removal_date_value
        End Function

        Friend Function getOptionDetails() As ArrayList
            Return Me.OptionsList
        End Function
        ''' <summary>
        ''' Returns the first set whose Name matches exactly, case included, or Nothing when there
        ''' is none.
        ''' </summary>
        Friend Function getOptionByName(ByVal _inName As String) As OptionDetails
            For Each myDetails As OptionDetails In Me.OptionsList
                If myDetails.Name.Equals(_inName) Then
                    Return myDetails
                End If
            Next
            Return Nothing
        End Function
        Friend Function getOptionByIndex(ByVal _index As Integer) As OptionDetails
            Return CType(OptionsList.Item(_index), OptionDetails)
        End Function
        ''' <summary>
        ''' Contains compares entries with Equals. A new entry goes after the first four, so Save
        ''' writes it as option_set5 or later.
        ''' </summary>
        Friend Function AddOption(ByVal _option As OptionDetails) As Boolean
            If OptionsList.Contains(_option) Then
                Return False
            Else
                OptionsList.Add(_option)
                Return True
            End If
        End Function
        ''' <summary>
        ''' Moves _option to position 1 to 4, which is index position - 1. Other positions are ignored.
        ''' If _option was not in the list, it is inserted and the list grows.
        ''' </summary>
        Friend Sub UpdateOption(ByVal _option As OptionDetails, ByVal position As Integer)
            ' For example, with [A,B,C,D], UpdateOption(D, 1) gives [D,A,B,C], and the next Save
            ' writes D as option_set1.
            If position < 1 Or position > 4 Then Return
            OptionsList.Remove(_option)
            OptionsList.Insert(position - 1, _option)
        End Sub

    End Class

End Namespace
