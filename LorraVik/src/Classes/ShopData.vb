Imports LorraVik.GoApplication
Imports PelradexLibrary.XMLHelper
Namespace Classes
    Friend Class ShopData
#Region "properties"

        Private myDoc As New Xml.XmlDocument
        Private myFilename As String = ""
        ''' <summary>
        ''' Currency code kept in the root "currency" attribute. Create picks 0 for a "£" culture
        ''' symbol, 2 for "€" and 1 for anything else. GetCheckoutCurrency translates it into a
        ''' second code set.
        ''' </summary>
        Private myCurrency As Integer = 0
        Private pelradex_shop_id As String = ""
        Private name As String = ""
        ''' <summary>
        ''' Shop folder, always stored with a trailing backslash, for example "C:\shops\demo\". The
        ''' .info files, keys.xml and the images folder are all resolved against it.
        ''' </summary>
        Private myShopPath As String = ""
        Private order_server_url As String = ""
        ''' <summary>
        ''' Text of the index_page element. Load puts it in place of any infopage whose id is
        ''' "index", so it must be read before the infopages loop.
        ''' </summary>
        Private currentIndexPage As String = ""
        ''' <summary>
        ''' Read from the p_key element through GoEncrypton.DecryptPassword. It is set to "" when
        ''' that element is missing or the call throws.
        ''' </summary>
        Private locationOfPKey As String = ""
        Private createdDate As String = ""
        Private createdTime As String = ""
        Private lastPubDate As String = ""
        Private lastGenDate As String = ""
        Private lastArchived As String = ""
        Private keywords As String = ""
        Private meta_title As String = ""
        Private meta_description As String = ""
        Private site_description As String = ""
        Private order_server_pw As String = ""
        Private fullname As String = ""
        Private companyname As String = ""
        Private telephone As String = ""
        Private email As String = ""
        Private address1 As String = ""
        Private address2 As String = ""
        Private city As String = ""
        Private country As String = ""
        Private postal As String = ""
        Private theme As String = ""
        Private header As String = ""
        Private footer As String = ""
        Private leftColData As String = ""
        Private rightColData As String = ""
        Private ftpHostname As String = ""
        Private ftpUser As String = ""
        Private ftpPwd As String = ""
        Private ftpPath As String = ""
        Private shippingPolicy As String = ""
        ''' <summary>
        ''' Default port. Load also falls back to 21 when the port element is missing or its text is
        ''' not an integer.
        ''' </summary>
        Private ftpPort As Integer = 21
        Private ftpPasv As Boolean = False
        Private ftpVerified As Boolean = False
        Private leftColEnabled As Boolean = False
        Private rightColEnabled As Boolean = False
        Private autoPKeyEnabled As Boolean = False
        ''' <summary>
        ''' Thumbnail width and height. Load clamps both into 1..1000, but the setters do not clamp,
        ''' so Save writes whatever was last set.
        ''' </summary>
        Private thumbX As Integer = 0
        Private thumbY As Integer = 0
        Private ThumbAspect As String = "X"
        Private DefaultImagePath As String = ""

        ''' <summary>
        ''' Category ids in display order. Each id is a category file name without folder or ".xml",
        ''' for example "c01". The list is Nothing until Load fills it.
        ''' </summary>
        Private categories As ArrayList = Nothing
        ''' <summary>
        ''' Info page ids in display order, with underscores shown as spaces. The "index" entry is
        ''' replaced by the current index page name.
        ''' </summary>
        Private infoPages As ArrayList = Nothing
        ''' <summary>
        ''' Maps each link name to its uri. Save writes every entry back with a uri attribute.
        ''' </summary>
        Private links As PelradexLibrary.Collections.KeyedList = Nothing
        ''' <summary>
        ''' Maps each tax id to a Decimal percentage. It is the XML rate divided by 100 and rounded
        ''' to two places, so "1750" becomes 17.5.
        ''' </summary>
        Private taxItems As PelradexLibrary.Collections.KeyedList = Nothing
        ''' <summary>
        ''' Maps each option name to a KeyedList of item name to price text with two decimals. The
        ''' XML value "+100" becomes "1.00" here.
        ''' </summary>
        Private defaultOptions As PelradexLibrary.Collections.KeyedList = Nothing
        ''' <summary>
        ''' ZoneDetails objects in file order. Save rebuilds the shipping element from this list
        ''' alone.
        ''' </summary>
        Private zonesList As ArrayList = Nothing
        ''' <summary>
        ''' Built anew by each Load from the shopoptions node. It stays Nothing before that, so
        ''' webaddress, GetJpegCompression and Save throw until it is set.
        ''' </summary>
        Private ShopOptions As ShopOptionClass
        ''' <summary>
        ''' Id of the tax item whose default attribute is "yes". Save marks that item default and
        ''' marks every other item "no".
        ''' </summary>
        Private DefaultTaxname As String = ""
        Private DefaultTaxRate As String = ""
#End Region

        ''' <summary>
        ''' Passes straight through to ShopOptions. It throws until Load or CurrentShopOptions has
        ''' supplied that object.
        ''' </summary>
        Friend Property webaddress() As String
            Get
                Return ShopOptions.WebAddress
            End Get
            Set(ByVal value As String)
                ShopOptions.WebAddress = value
            End Set
        End Property

        ''' <summary>
        ''' Save calls rebuildNode on whatever object is held here. Assigning a different
        ''' ShopOptionClass changes what the next Save writes into the shopoptions element.
        ''' </summary>
        Public Property CurrentShopOptions() As ShopOptionClass
            Get
                Return ShopOptions
            End Get
            Set(ByVal value As ShopOptionClass)
                ShopOptions = value
            End Set
        End Property
        ''' <summary>
        ''' Leaves every list and ShopOptions at Nothing. Load must run next, after Create has made
        ''' a file if none exists.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Adds ".xml" when it is missing and splits the result at its last backslash, then loads.
        ''' "C:\shops\demo" gives myFilename "demo.xml" and myShopPath "C:\shops\". The argument
        ''' must contain a backslash, because Substring(0, -1) throws otherwise. An empty string
        ''' skips everything and leaves the object as the parameterless constructor would.
        ''' </summary>
        Public Sub New(ByVal _shopPathAndFilename As String)
            If Not _shopPathAndFilename = "" Then
                If Not _shopPathAndFilename.EndsWith(".xml") Then
                    _shopPathAndFilename &= ".xml"
                End If
                myFilename = _shopPathAndFilename.Remove(0, _shopPathAndFilename.LastIndexOf("\") + 1)
                myShopPath = _shopPathAndFilename.Substring(0, _shopPathAndFilename.LastIndexOf("\")) & "\"
                ' An empty argument makes Load and Checkversion use the myShopPath and myFilename
                ' just set.
                Me.Load("")
            End If
        End Sub
        ''' <summary>
        ''' Returns the field itself rather than a new list. Changes made through the returned list
        ''' show up in what Save writes.
        ''' </summary>
        Friend Function GetCategories() As ArrayList
            Return categories
        End Function
        Friend Sub SetCategories(ByVal lcategories As ArrayList)
            categories = lcategories
        End Sub
        ''' <summary>
        ''' Turns a path into a category id before matching. It collapses doubled backslashes, drops
        ''' the folder, then removes ".xml", so "C:\\shop\\c01.xml" becomes "c01". A new list is
        ''' built without every equal entry, which removes duplicates as well. An absent id leaves
        ''' the content unchanged. The categories list must already be loaded.
        ''' </summary>
        Friend Sub RemoveCategory(ByVal _catFile As String)
            _catFile = _catFile.Replace("\\", "\")
            _catFile = _catFile.Remove(0, _catFile.LastIndexOf("\") + 1)
            _catFile = _catFile.Replace(".xml", "")

            Dim j As String
            Dim myTmpArray As ArrayList = New ArrayList
            For Each j In Me.GetCategories()
                If Not j = _catFile Then
                    myTmpArray.Add(j)
                End If
            Next
            Me.SetCategories(myTmpArray)
        End Sub
        ''' <summary>
        ''' Normalizes the id the same way as RemoveCategory, then places it at a 1-based position
        ''' counted over the old list. Any existing copy is dropped, so the call moves an entry.
        ''' [a,b,c] with "c" at 1 gives [c,a,b]. [a,b,c] with "a" at 3 gives [b,a,c]. A position
        ''' below 1 or beyond the count appends the id, so [a,b] with "x" at 5 gives [a,b,x].
        ''' </summary>
        Friend Sub AddNewCategory(ByVal _catFile As String, ByVal position As Integer)

            _catFile = _catFile.Replace("\\", "\")
            _catFile = _catFile.Remove(0, _catFile.LastIndexOf("\") + 1)
            _catFile = _catFile.Replace(".xml", "")
            Dim j As String
            Dim myTmpArray As ArrayList = New ArrayList
            Dim currentPosition As Integer = 1
            Dim inserted As Boolean = False
            For Each j In Me.GetCategories()
                If (currentPosition = position) Then
                    myTmpArray.Add(_catFile)
                    ' inserted marks that the id has already been placed. It prevents the append
                    ' after the loop.
                    inserted = True
                End If
                If (Not j = _catFile) Then
                    myTmpArray.Add(j)
                End If
                currentPosition = currentPosition + 1
            Next
            If (inserted = False) Then
                myTmpArray.Add(_catFile)
            End If
            Me.SetCategories(myTmpArray)
        End Sub
        ''' <summary>
        ''' Same placement as the two-argument overload. Save runs only when _save is True, so
        ''' without it the change lives only in memory until some later Save.
        ''' </summary>
        Friend Sub AddNewCategory(ByVal _catFile As String, ByVal position As Integer, ByVal _save As Boolean)
            Me.AddNewCategory(_catFile, position)
            If (_save = True) Then
                Me.Save(True)
            End If
        End Sub
        ''' <summary>
        ''' Removes the id as in the one-argument overload and saves to disk only when _save is
        ''' True.
        ''' </summary>
        Friend Sub RemoveCategory(ByVal _catFile As String, ByVal _save As Boolean)
            Me.RemoveCategory(_catFile)
            If (_save = True) Then
                Me.Save(True)
            End If
        End Sub
        Friend Function GetInfoPages() As ArrayList
            Return infoPages
        End Function
        Friend Sub SetInfoPages(ByVal _infopages As ArrayList)
            infoPages = _infopages
        End Sub
        ''' <summary>
        ''' Uses the same normalization, with ".info" as the suffix. The in-memory list keeps every
        ''' entry not equal to the normalized name. GetXml.RemoveInfoPage is then called on the shop
        ''' file right away, so that file is touched even when no Save follows.
        ''' </summary>
        Friend Sub RemoveInfoPage(ByVal _infoFile As String)
            _infoFile = _infoFile.Replace("\\", "\")
            _infoFile = _infoFile.Remove(0, _infoFile.LastIndexOf("\") + 1)
            _infoFile = _infoFile.Replace(".info", "")
            Dim j As String
            Dim myTmpArray As ArrayList = New ArrayList
            For Each j In Me.GetInfoPages()
                If Not j = _infoFile Then
                    myTmpArray.Add(j)
                End If
            Next
            Me.SetInfoPages(myTmpArray)
            PelradexLibrary.Classes.GetXml.RemoveInfoPage(myShopPath & "\" & myFilename, _infoFile)
        End Sub
        ''' <summary>
        ''' Save(True) then rewrites the shop file from memory after the direct file change made by
        ''' the one-argument overload.
        ''' </summary>
        Friend Sub RemoveInfoPage(ByVal _infoFile As String, ByVal _save As Boolean)
            Me.RemoveInfoPage(_infoFile)
            If (_save = True) Then
                Me.Save(True)
            End If
        End Sub
        ''' <summary>
        ''' Appends the name as given, with no normalization and no duplicate check. Any exception
        ''' is swallowed. One example is Add on a list that is still Nothing before Load, in which
        ''' case the call has no effect.
        ''' </summary>
        Friend Sub AddinfoPage(ByVal _name As String)
            Try
                infoPages.Add(_name)
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Behaves like AddinfoPage: the name is appended unchanged and any failure is ignored.
        ''' AddNewCategory is the variant that normalizes and positions the id.
        ''' </summary>
        Friend Sub AddCategory(ByVal _name As String)
            Try
                categories.Add(_name)
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' A name that does not end in ".xml", including "", is replaced by the stored shop file
        ''' path. XMLChecker.checkXML is then run on it. Load calls this first and outside its Try,
        ''' so an exception from the check escapes Load.
        ''' </summary>
        Friend Sub Checkversion(ByVal _filename As String)
            If Not _filename.EndsWith(".xml") Then
                _filename = myShopPath & myFilename
            End If
            Dim checker As XMLChecker = New XMLChecker
            checker.checkXML(_filename, False, False)
        End Sub
        ''' <summary>
        ''' Reads the value from ShopOptions, so it needs a completed Load or an assigned
        ''' CurrentShopOptions.
        ''' </summary>
        Friend Function GetJpegCompression() As Long
            Return Me.CurrentShopOptions.JPEGCompression

        End Function
        'Load shop details into here
        Friend Sub Load(ByVal _filename As String)
            ' Load reads the whole shop and replaces the in-memory state. An empty argument uses
            ' the stored path; otherwise the given file is read and becomes the shop's file and
            ' folder. Most elements are read without null checks, so a missing one throws a
            ' NullReferenceException partway through. That leaves some fields updated and the
            ' instance not registered. header.info and footer.info must exist in the shop folder.
            Me.Checkversion(_filename)
            Dim doc As New Xml.XmlDocument
            ' With no resolver, the document does not fetch external resources such as DTDs or
            ' entity files while loading.
            doc.XmlResolver = Nothing
            Try

                If _filename = "" Then
                    ' A failure from either doc.Load is caught below. Because the new file name
                    ' and folder are assigned only after doc.Load succeeds, a failed read leaves
                    ' them unchanged.
                    doc.Load(myShopPath & myFilename)
                Else
                    doc.Load(_filename)
                    myFilename = _filename.Remove(0, _filename.LastIndexOf("\") + 1)
                    myShopPath = _filename.Substring(0, _filename.LastIndexOf("\")) & "\"

                End If

            Catch ex As Exception
                ' A silent return. Every field keeps its previous value, and
                ' GoApplication.ShopData is not updated.
                Exit Sub
            End Try

            Dim node As Xml.XmlNode
            Dim element As Xml.XmlNode = doc.DocumentElement

            ' name, currency and pelradex_id are required. A missing attribute, or a currency
            ' that is not an integer, throws here, after the file name may already have switched.
            Me.SetName(ShopHelper.parseInCurrencySymbols(element.Attributes("name").Value))
            Me.SetCurrency(Integer.Parse(element.Attributes("currency").Value))
            pelradex_shop_id = element.Attributes("pelradex_id").Value
            ' If the sf_pwd attribute is missing or GoEncrypton.DecryptPassword throws, the order
            ' server password keeps whatever value it had before this Load.
            Try
                Me.SetOrderServerPassword(GoEncrypton.DecryptPassword(element.Attributes("sf_pwd").Value))
            Catch ex As Exception

            End Try


            ' These plain-text elements are required. A missing one stops Load at that point.
            node = element.SelectSingleNode("/shop/created/date")
            createdDate = node.InnerText
            node = element.SelectSingleNode("/shop/created/time")
            createdTime = node.InnerText

            node = element.SelectSingleNode("/shop/last_published")
            lastPubDate = node.InnerText
            node = element.SelectSingleNode("/shop/last_generated_html")
            lastGenDate = node.InnerText
            node = element.SelectSingleNode("/shop/last_archived")
            lastArchived = node.InnerText

            node = element.SelectSingleNode("/shop/order_server")
            order_server_url = node.InnerText

            node = element.SelectSingleNode("/shop/index_page")
            currentIndexPage = node.InnerText

            ' email is set here, then overwritten from /shop/email further down. After Load it
            ' holds the email element's text, and Save writes that one value into both elements.
            node = element.SelectSingleNode("/shop/contact_email")
            email = node.InnerText

            ' Keywords sit outside the Try below, so a missing keywords element aborts Load, while
            ' the three fields that follow are optional.
            Me.SetKeywords(ShopHelper.parseInCurrencySymbols(element.SelectSingleNode("/shop/meta/keywords").InnerText))
            ' When title, description or main_description is missing, the Catch calls
            ' GetXml.AppendNode for the title and main_description paths. It then puts placeholder
            ' text in meta_title and meta_description and saves the document at once to the path
            ' it was read from. Fields already set inside the Try keep their read values, and Load
            ' goes on.
            Try
                Me.SetMetatitle(ShopHelper.parseInCurrencySymbols(element.SelectSingleNode("/shop/meta/title").InnerText))
                Me.SetMetadescription(ShopHelper.parseInCurrencySymbols(element.SelectSingleNode("/shop/meta/description").InnerText))
                Me.SetDescription(ShopHelper.parseInCurrencySymbols(element.SelectSingleNode("/shop/main_description").InnerText))
            Catch ex As Exception
                GetXml.AppendNode(doc, "/shop/meta/title", "Meta Title")
                GetXml.AppendNode(doc, "/shop/main_description", "Meta Description")
                meta_title = "Meta Title"
                meta_description = "Meta Description"
                If _filename = "" Then
                    doc.Save(myShopPath & myFilename)
                Else
                    doc.Save(_filename)
                End If

            End Try

            ' The shopoptions node and the whole document go to a new ShopOptionClass. _filename
            ' is "" when the stored path was used.
            node = element.SelectSingleNode("/shop/shopoptions")

            ShopOptions = New ShopOptionClass(node, doc, _filename)

            Me.SetFullname(ShopHelper.parseInCurrencySymbols(element.SelectSingleNode("/shop/fullname").InnerText))
            Me.SetCompanyName(ShopHelper.parseInCurrencySymbols(element.SelectSingleNode("/shop/companyname").InnerText))
            ' The telephone text passes through ShopHelper.VerifyTelephoneNum before it is stored.
            ' SetTelephone itself does no checking.
            Me.SetTelephone(ShopHelper.VerifyTelephoneNum(element.SelectSingleNode("/shop/telephone").InnerText))
            node = element.SelectSingleNode("/shop/email")
            email = node.InnerText

            node = element.SelectSingleNode("/shop/address1")
            address1 = node.InnerText
            node = element.SelectSingleNode("/shop/address2")
            address2 = node.InnerText
            node = element.SelectSingleNode("/shop/city")
            city = node.InnerText
            node = element.SelectSingleNode("/shop/country")
            country = node.InnerText
            node = element.SelectSingleNode("/shop/postal")
            postal = node.InnerText

            ' The list is rebuilt from the id attribute of each child, in document order. A child
            ' without an id attribute throws.
            node = element.SelectSingleNode("/shop/categories")
            categories = New ArrayList
            For Each n As Xml.XmlNode In node.ChildNodes
                categories.Add(n.Attributes("id").Value)
            Next

            ' If any of the four attributes is missing or not an integer, all four are reset to
            ' 75, 100, "X" and "", even those already parsed. The clamps then force both sizes
            ' into 1..1000: "1500" becomes 1000, "0" becomes 1 and 75 stays 75.
            node = element.SelectSingleNode("/shop/thumbnail")
            Try
                thumbX = Int32.Parse(node.Attributes("X").Value)
                thumbY = Int32.Parse(node.Attributes("Y").Value)
                ThumbAspect = node.Attributes("ThumbAspect").Value
                DefaultImagePath = node.Attributes("DefaultImagePath").Value
            Catch ex As Exception
                thumbX = 75
                thumbY = 100
                ThumbAspect = "X"
                DefaultImagePath = ""
            End Try
            If thumbX > 1000 Then
                thumbX = 1000
            ElseIf thumbX < 1 Then
                thumbX = 1
            End If
            If thumbY > 1000 Then
                thumbY = 1000
            ElseIf thumbY < 1 Then
                thumbY = 1
            End If
            ' Each child's id becomes an entry. "index" is replaced by the current index page
            ' name, and any other id has underscores turned into spaces, so "terms_of_sale"
            ' becomes "terms of sale".
            node = element.SelectSingleNode("/shop/infopages")
            Dim s As String
            infoPages = New ArrayList
            For Each n As Xml.XmlNode In node.ChildNodes
                s = n.Attributes("id").Value.Replace("_", " ")
                If n.Attributes("id").Value = "index" Then
                    infoPages.Add(GetCurrentIndexPage())
                Else
                    infoPages.Add(n.Attributes("id").Value.Replace("_", " "))
                End If
            Next

            ' A column counts as enabled only when its attribute reads "true" in any letter case.
            ' Any other value means disabled.
            theme = element.SelectSingleNode("/shop/style/theme").InnerText
            leftColEnabled = element.SelectSingleNode("/shop/style/columns").Attributes.GetNamedItem("left").Value.ToLower.Equals("true")
            rightColEnabled = element.SelectSingleNode("/shop/style/columns").Attributes.GetNamedItem("right").Value.ToLower.Equals("true")

            ' Header and footer come only from these files, not from the XML. A missing file
            ' throws from the StreamReader and ends Load here.
            Dim reader As New System.IO.StreamReader(myShopPath & "header.info")
            header = reader.ReadToEnd()

            reader.Close()
            reader = New System.IO.StreamReader(myShopPath & "footer.info")
            footer = reader.ReadToEnd()

            reader.Close()
            Dim leftReader As System.IO.StreamReader
            Dim rightReader As System.IO.StreamReader
            ' A left.info file takes precedence over the left element's text. Either source is run
            ' through HTMLImageParse.parseInImagePath.
            If System.IO.File.Exists(myShopPath & "left.info") Then
                leftReader = New System.IO.StreamReader(myShopPath & "left.info")
                leftColData = leftReader.ReadToEnd()
                leftColData = HTMLImageParse.parseInImagePath(leftColData)
                leftReader.Close()
            Else
                leftColData = HTMLImageParse.parseInImagePath(element.SelectSingleNode("/shop/style/left").InnerText)
            End If

            ' A right.info file takes precedence over the right element. The file content is
            ' stored as read, and the element text goes through parseInImagePath.
            If System.IO.File.Exists(myShopPath & "right.info") Then
                rightReader = New System.IO.StreamReader(myShopPath & "right.info")
                rightColData = rightReader.ReadToEnd()
                rightReader.Close()
            Else
                rightColData = HTMLImageParse.parseInImagePath(element.SelectSingleNode("/shop/style/right").InnerText)
            End If
            ' Only the exact text "1" in the verified attribute counts as verified.
            node = element.SelectSingleNode("/shop/ftp")
            ftpVerified = node.Attributes.GetNamedItem("verified").Value.Equals("1")

            node = element.SelectSingleNode("/shop/ftp/hostname")
            ftpHostname = node.InnerText
            node = element.SelectSingleNode("/shop/ftp/ftp_path")
            ftpPath = node.InnerText
            node = element.SelectSingleNode("/shop/ftp/user")
            ftpUser = node.InnerText
            ' The password element is read inside the Try. A missing element or a failing
            ' GoEncrypton.DecryptPassword both leave the FTP password blank.
            node = element.SelectSingleNode("/shop/ftp/password")

            Try
                ftpPwd = GoEncrypton.DecryptPassword(node.InnerText)
            Catch ex As Exception
                ftpPwd = ""
            End Try


            ' Same pattern as the FTP password. A missing p_key element or a failed decryption
            ' gives "".
            node = element.SelectSingleNode("/shop/p_key")
            Try
                locationOfPKey = GoEncrypton.DecryptPassword(node.InnerText)
            Catch ex As Exception
                locationOfPKey = ""
            End Try
            ' A missing port element throws inside the Try, just as unparsable text does, and both
            ' give 21.
            node = element.SelectSingleNode("/shop/ftp/port")
            Try
                ftpPort = Integer.Parse(node.InnerText)
            Catch ex As Exception
                ftpPort = 21
            End Try
            ' Passive mode is on only for the text "1". This element is read outside any Try, so
            ' it must exist.
            node = element.SelectSingleNode("/shop/ftp/passive")
            ftpPasv = node.InnerText.Equals("1")

            ' The name of each link's second attribute, at index 1, picks the source. If it is
            ' "uri" the uri attribute is read; otherwise a "link" attribute is expected. Every
            ' link element therefore needs at least two attributes. Save always writes name then
            ' uri, so a saved file takes the first branch.
            node = element.SelectSingleNode("/shop/major_links")
            links = New PelradexLibrary.Collections.KeyedList
            For Each n As Xml.XmlNode In node.ChildNodes
                If n.Attributes(1).LocalName = "uri" Then
                    links.Add(n.Attributes("name").Value, n.Attributes("uri").Value)
                Else
                    links.Add(n.Attributes("name").Value, n.Attributes("link").Value)
                End If
            Next

            ' Each option_item child becomes a KeyedList keyed by its name attribute. Child
            ' elements named "member" are skipped. When an item name repeats within one option,
            ' the first one is kept.
            node = element.SelectSingleNode("/shop/default_options")
            defaultOptions = New PelradexLibrary.Collections.KeyedList
            Dim optionItems As PelradexLibrary.Collections.KeyedList
            Dim itemNode As Xml.XmlNode
            For Each optionNode As Xml.XmlNode In node.ChildNodes
                optionItems = New PelradexLibrary.Collections.KeyedList
                ' The option is registered before its items are added. Because the same KeyedList
                ' object is stored, the items added below still appear under it.
                defaultOptions.Add(optionNode.Attributes.GetNamedItem("name").Value, optionItems)
                For Each itemNode In optionNode.ChildNodes
                    If Not itemNode.LocalName = "member" Then
                        If optionItems.Contains(itemNode.Attributes.GetNamedItem("name").Value) Then
                        Else
                            ' Converts the value from hundredths to text with two decimals. "+100"
                            ' becomes 1, printed "1" and extended to "1.00". "150" becomes "1.5"
                            ' and gains a "0". "-100" becomes "-1.00", while "125" stays "1.25".
                            Dim m As String = itemNode.Attributes.GetNamedItem("value").Value
                            Dim amount As Decimal = Decimal.Divide(Decimal.Parse(m), 100)
                            m = amount.ToString
                            If m.IndexOf(".") = -1 Then
                                m &= ".00"
                            ElseIf m.IndexOf(".") = m.Length - 2 Then
                                m &= "0"
                            End If
                            optionItems.Add(itemNode.Attributes.GetNamedItem("name").Value, m)
                        End If
                    End If
                Next
            Next
            ' "tax" is resolved relative to the root. Each rate is divided by 100 and rounded to
            ' two places, so "1750" becomes 17.5 and "1000" becomes 10.
            taxItems = New PelradexLibrary.Collections.KeyedList
            For Each taxNode As Xml.XmlNode In element.SelectSingleNode("tax").ChildNodes

                taxItems.Add(taxNode.Attributes.GetNamedItem("id").Value, _
                             Decimal.Round(Decimal.Divide(Decimal.Parse(taxNode.Attributes.GetNamedItem("rate").Value), _
                                                           Decimal.Parse("100")), 2))
                ' An item without a default attribute makes GetNamedItem return Nothing, and
                ' reading its Value throws into the empty Catch, so the item is simply not the
                ' default. When several items say "yes", the last one wins.
                Try
                    If taxNode.Attributes.GetNamedItem("default").Value = "yes" Then
                        DefaultTaxname = taxNode.Attributes.GetNamedItem("id").Value
                        DefaultTaxRate = Decimal.Round(Decimal.Divide(Decimal.Parse(taxNode.Attributes.GetNamedItem("rate").Value), _
                                                               Decimal.Parse("100")), 2).ToString
                    End If
                Catch ex As Exception

                End Try
            Next

            ' Any letter case of "yes" enables this. Save does not write this element back.
            node = element.SelectSingleNode("/shop/auto_pkey")
            autoPKeyEnabled = node.InnerText.ToLower = "yes"

            ' The shipping element must carry a policy attribute. Each of its children is handed
            ' to ZoneDetails together with the document and the current file name.
            Dim shippingNode As Xml.XmlNode = element.SelectSingleNode("shipping")
            shippingPolicy = shippingNode.Attributes.GetNamedItem("policy").Value
            zonesList = New ArrayList
            Dim zone As Xml.XmlNode
            For Each zone In shippingNode.ChildNodes
                zonesList.Add(New ZoneDetails(zone, doc, myFilename))
            Next

            doc = Nothing
            ' Registers this instance as the application's current shop. This happens only after
            ' every section has been read without error.
            GoApplication.ShopData = Me
        End Sub

        ''' <summary>
        ''' Returns the stored item list itself, so edits made to it change what Save writes.
        ''' </summary>
        Friend Function GetOptionItems(ByVal _optionName As String) As PelradexLibrary.Collections.KeyedList

            Return defaultOptions.Item(_optionName)
        End Function
        Friend Sub SetLinks(ByVal _inLinks As PelradexLibrary.Collections.KeyedList)
            links = _inLinks

        End Sub
        Friend Function GetLinks() As PelradexLibrary.Collections.KeyedList
            Return links
        End Function
        ''' <summary>
        ''' Goes up one folder from the shop folder and appends "web". For "C:\shops\demo\" the
        ''' trailing backslash is cut, then everything after the last remaining backslash is cut,
        ''' giving "C:\shops\web".
        ''' </summary>
        Friend Function GetWebPath() As String
            Dim S As String = ""
            S = GetFilePath()
            S = S.Substring(0, S.LastIndexOf("\"))
            S = S.Substring(0, S.LastIndexOf("\") + 1)
            S &= "web"
            Return S
        End Function
        ''' <summary>
        ''' Adds a new option with an empty item list at the end.
        ''' </summary>
        Friend Sub SetOptionListAdd(ByVal _optionName As String)
            defaultOptions.Add(_optionName, New PelradexLibrary.Collections.KeyedList)

        End Sub
        ''' <summary>
        ''' Replaces the item list of the named option while keeping its position. An unknown name
        ''' does nothing. The loop leaves right after changing defaultOptions, so enumeration does
        ''' not go on over the altered list.
        ''' </summary>
        Friend Sub SetOptionListItemAdd(ByVal _optionName As String, ByVal _optionItems As PelradexLibrary.Collections.KeyedList)
            Dim dEntry As DictionaryEntry
            For Each dEntry In defaultOptions
                If dEntry.Key.ToString() = _optionName Then
                    Dim i As Integer = defaultOptions.IndexOf(_optionName)
                    defaultOptions.Remove(_optionName)
                    defaultOptions.Insert(i, _optionName, _optionItems)
                    Exit Sub
                End If
            Next

        End Sub
        ''' <summary>
        ''' Removes the option and its items. Save then drops its option_item element.
        ''' </summary>
        Friend Sub SetOptionListDelete(ByVal _optionName As String)
            defaultOptions.Remove(_optionName)

        End Sub
        ''' <summary>
        ''' Removes the item from the named option's own list, in place. An unknown option does
        ''' nothing.
        ''' </summary>
        Friend Sub SetOptionListItemDelete(ByVal _optionName As String, ByVal _optionItemToDeleteName As String)
            Dim dEntry As DictionaryEntry

            For Each dEntry In defaultOptions
                If dEntry.Key.ToString() = _optionName Then
                    Dim D As PelradexLibrary.Collections.KeyedList = dEntry.Value
                    D.Remove(_optionItemToDeleteName)
                    Exit Sub
                End If
            Next
        End Sub

        ''' <summary>
        ''' Renames the option while keeping its position and its existing item list. An unknown old
        ''' name does nothing.
        ''' </summary>
        Friend Sub SetOptionListEditName(ByVal _oldName As String, ByVal _newName As String)
            Dim dEntry As DictionaryEntry

            For Each dEntry In defaultOptions
                If dEntry.Key.ToString() = _oldName Then
                    Dim i As Integer = defaultOptions.IndexOf(_oldName)
                    defaultOptions.RemoveAt(i)
                    defaultOptions.Insert(i, _newName, dEntry.Value)
                    Exit Sub
                End If
            Next
        End Sub

        ''' <summary>
        ''' Replaces one item's name and price at the same position within its option. The price is
        ''' stored as the given text, and Save later reads it with Double.Parse and multiplies by
        ''' 100, so it must be numeric: "2.50" is written as "250". Nothing changes when either name
        ''' is not found.
        ''' </summary>
        Friend Sub SetOptionListItemEdit(ByVal _optionName As String, ByVal _oldItemName As String, ByVal _newItemName As String, ByVal _newItemPrice As String)
            Dim dEntry As DictionaryEntry
            For Each dEntry In defaultOptions
                If dEntry.Key.ToString() = _optionName Then
                    Dim j As Integer = defaultOptions.IndexOf(_optionName)
                    Dim k As PelradexLibrary.Collections.KeyedList = dEntry.Value
                    For Each dEntry0 As DictionaryEntry In k
                        If dEntry0.Key.ToString() = _oldItemName Then
                            Dim l As Integer = k.IndexOf(_oldItemName)
                            k.RemoveAt(l)
                            k.Insert(l, _newItemName, _newItemPrice)
                            defaultOptions.RemoveAt(j)
                            defaultOptions.Insert(j, _optionName, k)
                            Exit Sub
                        End If
                    Next
                End If
            Next
        End Sub
        ''' <summary>
        ''' Returns a new list holding the option names in order, so editing the result does not
        ''' change the options.
        ''' </summary>
        Friend Function GetOptions() As ArrayList
            Dim myOptions As New ArrayList
            Dim dEntry As DictionaryEntry
            For Each dEntry In defaultOptions
                myOptions.Add(dEntry.Key)
            Next
            Return myOptions


        End Function
        ''' <summary>
        ''' Reloads the file from disk and edits it in place, so elements and attributes this class
        ''' does not handle are kept. The elements Create writes must exist. A missing one throws
        ''' before myDoc.Save at the end, which leaves the file on disk untouched.
        ''' </summary>
        Friend Sub Save(ByVal _doStyle As Boolean)

            Dim myDoc As New Xml.XmlDocument
            myDoc.XmlResolver = Nothing
            myDoc.Load(myShopPath & "\" & myFilename)
            Dim node As Xml.XmlNode
            Dim element As Xml.XmlNode = myDoc.DocumentElement
            ' € and £ are written as the literal texts "&#x20AC;" and "&pound;". The same
            ' replacement is applied to keywords, the meta fields, the main description, fullname
            ' and companyname. Load passes these fields through ShopHelper.parseInCurrencySymbols.
            element.Attributes("name").Value = name.Replace("€", "&#x20AC;")
            element.Attributes("name").Value = element.Attributes("name").Value.Replace("£", "&pound;")
            element.Attributes("currency").Value = myCurrency.ToString
            element.Attributes("pelradex_id").Value = pelradex_shop_id
            ' The sf_pwd attribute is updated only when it is already present. A missing attribute
            ' or a failing GoEncrypton call is ignored. Create does not add this attribute.
            Try
                element.Attributes("sf_pwd").Value = GoEncrypton.EncryptPassword(GetOrderServerPassword())
            Catch ex As Exception
            End Try

            Dim attribute As Xml.XmlAttribute
            ' RemoveAll clears the element's attributes as well as its children. The element is
            ' then refilled with one category element per id, in list order.
            node = element.SelectSingleNode("/shop/categories")
            node.RemoveAll()
            Dim m As String
            For Each m In categories
                node = myDoc.CreateElement("category")
                attribute = myDoc.CreateAttribute("id")
                attribute.Value = m
                node.Attributes.Append(attribute)
                element.SelectSingleNode("/shop/categories").AppendChild(node)
            Next
            node = element.SelectSingleNode("/shop/thumbnail")
            node.Attributes("X").Value = thumbX.ToString()
            node.Attributes("Y").Value = thumbY.ToString()
            ' Paths without a leading slash, such as "index_page", are resolved relative to the
            ' root element.
            node = element.SelectSingleNode("index_page")
            node.InnerText = currentIndexPage
            node = element.SelectSingleNode("created/date")
            node.InnerText = createdDate
            node = element.SelectSingleNode("created/time")
            node.InnerText = createdTime

            node = element.SelectSingleNode("order_server")
            node.InnerText = order_server_url

            node = element.SelectSingleNode("contact_email")
            node.InnerText = email

            node = element.SelectSingleNode("/shop/meta/keywords")
            node.InnerText = keywords.Replace("€", "&#x20AC;")
            node.InnerText = node.InnerText.Replace("£", "&pound;")
            ' The meta title, meta description and main description elements are optional here. A
            ' missing one skips itself and the later ones in this block, and the save continues.
            Try
                node = element.SelectSingleNode("/shop/meta/title")
                node.InnerText = meta_title.Replace("€", "&#x20AC;")
                node.InnerText = node.InnerText.Replace("£", "&pound;")

                node = element.SelectSingleNode("/shop/meta/description")
                node.InnerText = meta_description.Replace("€", "&#x20AC;")
                node.InnerText = node.InnerText.Replace("£", "&pound;")

                node = element.SelectSingleNode("/shop/main_description")
                node.InnerText = site_description.Replace("€", "&#x20AC;")
                node.InnerText = node.InnerText.Replace("£", "&pound;")
            Catch ex As Exception

            End Try
            ' The old shopoptions element is removed and a new one, filled by
            ' ShopOptions.rebuildNode, is appended as the last child of shop. Its place in the
            ' file therefore moves to the end. A missing element makes RemoveChild throw into the
            ' empty Catch.
            Try
                element.RemoveChild(element.SelectSingleNode("/shop/shopoptions"))
            Catch ex As Exception
            End Try


            node = myDoc.CreateElement("shopoptions")
            ShopOptions.rebuildNode(node, myDoc)
            myDoc.SelectSingleNode("shop").AppendChild(node)

            node = element.SelectSingleNode("fullname")
            node.InnerText = fullname.Replace("€", "&#x20AC;")
            node.InnerText = node.InnerText.Replace("£", "&pound;")
            node = element.SelectSingleNode("companyname")
            node.InnerText = companyname.Replace("€", "&#x20AC;")
            node.InnerText = node.InnerText.Replace("£", "&pound;")
            node = element.SelectSingleNode("telephone")
            node.InnerText = telephone
            node = element.SelectSingleNode("email")
            node.InnerText = email

            node = element.SelectSingleNode("address1")
            node.InnerText = address1
            node = element.SelectSingleNode("address2")
            node.InnerText = address2
            node = element.SelectSingleNode("city")
            node.InnerText = city
            node = element.SelectSingleNode("country")
            node.InnerText = country
            node = element.SelectSingleNode("postal")
            node.InnerText = postal

            node = element.SelectSingleNode("last_published")
            node.InnerText = lastPubDate
            node = element.SelectSingleNode("last_generated_html")
            node.InnerText = lastGenDate
            node = element.SelectSingleNode("last_archived")
            node.InnerText = lastArchived

            node = element.SelectSingleNode("/shop/style/theme")
            node.InnerText = theme

            ' Writes "true" or "false", which Load's case-insensitive comparison reads back.
            element.SelectSingleNode("/shop/style/columns").Attributes.GetNamedItem("left").Value = IIf(leftColEnabled, "true", "false")
            element.SelectSingleNode("/shop/style/columns").Attributes.GetNamedItem("right").Value = IIf(rightColEnabled, "true", "false")
            ' The header, footer and column texts are each passed through
            ' HTMLImageParse.parseOutImagePath, the counterpart of the parseInImagePath calls used
            ' by Load, before being stored as element text.
            element.SelectSingleNode("/shop/style/header").InnerText = HTMLImageParse.parseOutImagePath("<![CDATA[" & header & "]]>")
            element.SelectSingleNode("/shop/style/footer").InnerText = HTMLImageParse.parseOutImagePath("<![CDATA[" & footer & "]]>")
            element.SelectSingleNode("/shop/style/left").InnerText = HTMLImageParse.parseOutImagePath("<![CDATA[" & leftColData & "]]>")
            element.SelectSingleNode("/shop/style/right").InnerText = HTMLImageParse.parseOutImagePath("<![CDATA[" & rightColData & "]]>")
            ' The thumbnail attributes are written a second time here, now with aspect and default
            ' image path. The DefaultImagePath attribute is created when it is missing, because
            ' the indexer then yields Nothing and the assignment throws into the Catch.
            node = element.SelectSingleNode("/shop/thumbnail")
            node.Attributes("X").Value = thumbX.ToString
            node.Attributes("Y").Value = thumbY.ToString
            node.Attributes("ThumbAspect").Value = ThumbAspect
            Try
                node.Attributes("DefaultImagePath").Value = DefaultImagePath
            Catch ex As Exception
                attribute = myDoc.CreateAttribute("DefaultImagePath")
                attribute.Value = DefaultImagePath
                node.Attributes.Append(attribute)
            End Try
            node = element.SelectSingleNode("/shop/ftp/hostname")
            node.InnerText = ftpHostname
            node = element.SelectSingleNode("/shop/ftp/user")
            node.InnerText = ftpUser
            node = element.SelectSingleNode("/shop/ftp/ftp_path")
            node.InnerText = ftpPath
            node = element.SelectSingleNode("/shop/ftp/port")
            node.InnerText = ftpPort.ToString
            ' The FTP password is written through GoEncrypton.EncryptPassword. If that throws, the
            ' element is left empty.
            node = element.SelectSingleNode("/shop/ftp/password")
            Try
                node.InnerText = GoEncrypton.EncryptPassword(ftpPwd)
            Catch ex As Exception
                node.InnerText = ""
            End Try


            ' If encryption fails, the p_key element gets the literal text "Error" instead of an
            ' empty value.
            node = element.SelectSingleNode("/shop/p_key")
            Try
                node.InnerText = GoEncrypton.EncryptPassword(locationOfPKey)
            Catch ex As Exception
                node.InnerText = "Error"
            End Try

            node = element.SelectSingleNode("/shop/ftp/passive")
            If ftpPasv = True Then
                node.InnerText = "1"
            Else
                node.InnerText = "0"
            End If

            ' Rebuilds the tax list. Each rate's text has any "%" removed and is multiplied by
            ' 100, so 17.5 is written as "1750" and Load reads it back as 17.5. The default
            ' attribute is "yes" only for the id equal to GetDefaultTaxName.
            node = element.SelectSingleNode("/shop/tax")
            node.RemoveAll()

            Dim d As DictionaryEntry
            For Each d In taxItems
                node = myDoc.CreateElement("tax_item")
                attribute = myDoc.CreateAttribute("id")
                attribute.Value = d.Key.ToString
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("rate")
                Dim rateText As String = d.Value.ToString()
                Dim N As Double = Double.Parse(rateText.Replace("%", "")) * 100

                attribute.Value = N.ToString
                node.Attributes.Append(attribute)
                If d.Key.ToString = GetDefaultTaxName() Then
                    attribute = myDoc.CreateAttribute("default")
                    attribute.Value = "yes"
                Else
                    attribute = myDoc.CreateAttribute("default")
                    attribute.Value = "no"
                End If
                node.Attributes.Append(attribute)
                element.SelectSingleNode("/shop/tax").AppendChild(node)

            Next

            ' Rebuilds the options. Everything up to and including the first colon is removed from
            ' an option name, so "2:Size" is written as "Size". Item prices are multiplied by 100,
            ' so "1.00" is written as "100" and "-1.00" as "-100".
            node = element.SelectSingleNode("/shop/default_options")
            node.RemoveAll()
            Dim optionEntry As DictionaryEntry
            For Each optionEntry In defaultOptions
                Dim optionItems As PelradexLibrary.Collections.KeyedList = optionEntry.Value
                node = myDoc.CreateElement("option_item")
                attribute = myDoc.CreateAttribute("name")
                Dim optionName As String = optionEntry.Key.ToString
                If optionName.IndexOf(":") <> -1 Then
                    optionName = optionName.Remove(0, optionName.IndexOf(":") + 1)
                End If
                attribute.Value = optionName
                node.Attributes.Append(attribute)
                Dim itemName As String = ""
                For Each itemEntry As DictionaryEntry In optionItems
                    itemName = itemEntry.Key.ToString
                    Dim itemValue As Double = Double.Parse(itemEntry.Value.ToString) * 100
                    Dim itemNode As Xml.XmlNode = myDoc.CreateElement("item")
                    attribute = myDoc.CreateAttribute("name")
                    attribute.Value = itemName
                    itemNode.Attributes.Append(attribute)
                    attribute = myDoc.CreateAttribute("value")
                    attribute.Value = itemValue.ToString
                    itemNode.Attributes.Append(attribute)
                    node.AppendChild(itemNode)
                Next
                element.SelectSingleNode("/shop/default_options").AppendChild(node)
            Next
            ' Every link is written with name and uri attributes, whatever attribute it was read
            ' from.
            node = element.SelectSingleNode("/shop/major_links")
            node.RemoveAll()
            Dim d2 As DictionaryEntry
            For Each d2 In links
                node = myDoc.CreateElement("link")
                attribute = myDoc.CreateAttribute("name")
                attribute.Value = d2.Key.ToString
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("uri")
                attribute.Value = d2.Value.ToString
                node.Attributes().Append(attribute)
                element.SelectSingleNode("/shop/major_links").AppendChild(node)
            Next
            ' Because RemoveAll also strips attributes, the policy attribute is added again. Each
            ' zone then gets a skeleton with empty attributes and the description, maxshipping,
            ' minshipping, weights and maintain children, with maintain set to "0".
            ' ZoneDetails.rebuildNode fills that skeleton in. An empty zone list leaves a shipping
            ' element holding only its policy.
            node = element.SelectSingleNode("/shop/shipping")
            node.RemoveAll()
            Dim myzone As ZoneDetails = Nothing
            attribute = myDoc.CreateAttribute("policy")
            attribute.Value = shippingPolicy
            node.Attributes.Append(attribute)
            Dim i As Integer
            For i = 0 To zonesList.Count - 1
                myzone = zonesList.Item(i)

                node = myDoc.CreateElement("zone")
                attribute = myDoc.CreateAttribute("title")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("taxexempt")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("taxrate")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("enabled")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("peritem")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("perpercent")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("perbasket")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("policy")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("itemsplice")
                node.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("basketsplice")
                node.Attributes.Append(attribute)

                node.AppendChild(myDoc.CreateElement("description"))
                Dim localNode As Xml.XmlNode

                localNode = myDoc.CreateElement("maxshipping")
                attribute = myDoc.CreateAttribute("threshold")
                localNode.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("price")
                localNode.Attributes.Append(attribute)
                node.AppendChild(localNode)
                localNode = myDoc.CreateElement("minshipping")
                attribute = myDoc.CreateAttribute("threshold")
                localNode.Attributes.Append(attribute)
                attribute = myDoc.CreateAttribute("price")
                localNode.Attributes.Append(attribute)
                node.AppendChild(localNode)

                node.AppendChild(myDoc.CreateElement("weights"))
                node.AppendChild(myDoc.CreateElement("maintain"))
                node.SelectSingleNode("maintain").InnerText = "0"
                myzone.rebuildNode(node, myDoc)

                element.SelectSingleNode("/shop/shipping").AppendChild(node)
            Next
            myzone = Nothing
            ' This single write at the end is the only place Save touches the disk.
            myDoc.Save(myShopPath & "\" & myFilename)
        End Sub
        ''' <summary>
        ''' Shared, so it needs no loaded instance. It writes a complete new shop file and its
        ''' companion files, which Load can then read. The currency symbol of the current culture
        ''' picks the code: "€" gives "2", "£" gives "0" and any other symbol, such as "$", gives
        ''' "1". If reading the culture throws, "£" is assumed.
        ''' </summary>
        Friend Shared Sub Create(ByVal _newShopFileName As String, ByVal _shopName As String)
            Dim shopCurrencySymbol As String = ""
            Try
                shopCurrencySymbol = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
            Catch ex As Exception
                shopCurrencySymbol = "£"
            End Try
            If shopCurrencySymbol = "€" Then
                shopCurrencySymbol = "2"
            ElseIf shopCurrencySymbol = "£" Then
                shopCurrencySymbol = "0"
            Else
                shopCurrencySymbol = "1"
            End If

            Dim XmlWriter As New Xml.XmlTextWriter(_newShopFileName, Nothing)

            XmlWriter.Indentation = 4
            XmlWriter.Formatting = Xml.Formatting.Indented
            XmlWriter.WriteStartDocument()
            XmlWriter.WriteStartElement("shop")
            XmlWriter.WriteAttributeString("name", _shopName)
            XmlWriter.WriteAttributeString("currency", shopCurrencySymbol)
            XmlWriter.WriteAttributeString("pelradex_id", "Not specified")
            XmlWriter.WriteStartElement("created")
            XmlWriter.WriteStartElement("date")
            ' WriteRaw writes text without escaping, so these values must not contain markup
            ' characters. Day, month, year, hour, minute and second are written without zero
            ' padding.
            XmlWriter.WriteRaw(DateTime.Now.Day.ToString & "/" & DateTime.Now.Month.ToString & "/" & DateTime.Now.Year.ToString)
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("time")
            XmlWriter.WriteRaw(DateTime.Now.Hour.ToString & ":" & DateTime.Now.Minute.ToString & ":" & DateTime.Now.Second.ToString)
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            '<created />
            XmlWriter.WriteStartElement("meta")
            XmlWriter.WriteStartElement("title")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("description")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("keywords")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            'Create a shopoption node
            XmlWriter.WriteStartElement("shopoptions")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("main_description")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("last_published")
            XmlWriter.WriteRaw("Never")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("last_generated_html")
            XmlWriter.WriteRaw("Never")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("last_archived")
            XmlWriter.WriteRaw("Never")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("categories")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("index_page")
            XmlWriter.WriteRaw("home")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("major_links")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("p_key")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("auto_pkey")
            XmlWriter.WriteEndElement()

            XmlWriter.WriteStartElement("order_server_pw")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("tax_item")
            XmlWriter.WriteAttributeString("X", "75")
            XmlWriter.WriteAttributeString("Y", "100")
            XmlWriter.WriteEndElement()

            XmlWriter.WriteStartElement("thumbnail")
            XmlWriter.WriteAttributeString("X", "100")
            XmlWriter.WriteAttributeString("Y", "100")
            XmlWriter.WriteAttributeString("ThumbAspect", "X")
            XmlWriter.WriteAttributeString("DefaultImagePath", "")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("order_server")
            XmlWriter.WriteRaw("https://orders.example/admin/index.cfm")
            XmlWriter.WriteEndElement()

            XmlWriter.WriteStartElement("contact_email")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("shop_keywords")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("fullname")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("companyname")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("telephone")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("email")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("address1")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("address2")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("city")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("country")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("postal")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("credit_cards")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("infopages")
            XmlWriter.WriteStartElement("page")
            XmlWriter.WriteAttributeString("id", "home")
            XmlWriter.WriteAttributeString("metatitle", "")
            XmlWriter.WriteAttributeString("metadescription", "")
            XmlWriter.WriteAttributeString("metakeywords", "")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("page")
            XmlWriter.WriteAttributeString("id", "about")
            XmlWriter.WriteAttributeString("metatitle", "")
            XmlWriter.WriteAttributeString("metadescription", "")
            XmlWriter.WriteAttributeString("metakeywords", "")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("page")
            XmlWriter.WriteAttributeString("id", "help")
            XmlWriter.WriteAttributeString("metatitle", "")
            XmlWriter.WriteAttributeString("metadescription", "")
            XmlWriter.WriteAttributeString("metakeywords", "")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("page")
            XmlWriter.WriteAttributeString("id", "terms")
            XmlWriter.WriteAttributeString("metatitle", "")
            XmlWriter.WriteAttributeString("metadescription", "")
            XmlWriter.WriteAttributeString("metakeywords", "")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("style")
            XmlWriter.WriteStartElement("theme")
            XmlWriter.WriteRaw("Blue grad fluid theme")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("columns")
            XmlWriter.WriteAttributeString("left", "true")
            XmlWriter.WriteAttributeString("right", "false")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("left")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("right")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("header")
            ' The header and footer defaults are written raw as already escaped markup, so a
            ' parser reads the element text back as bold HTML.
            XmlWriter.WriteRaw("&lt;B&gt;Default header page&lt;/B&gt;")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("footer")
            XmlWriter.WriteRaw("&lt;B&gt;Default footer page&lt;/B&gt;")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("ftp")
            XmlWriter.WriteAttributeString("verified", "0")
            XmlWriter.WriteStartElement("hostname")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("ip")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("user")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("password")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("port")
            XmlWriter.WriteRaw("21")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("passive")
            XmlWriter.WriteRaw("1")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("ftp_path")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            ' Two default tax items. VAT, with rate "1750", loads as 17.5 and is the default. TAX,
            ' with rate "1000", loads as 10.
            XmlWriter.WriteStartElement("tax")
            XmlWriter.WriteStartElement("tax_item")
            XmlWriter.WriteAttributeString("id", "VAT")
            XmlWriter.WriteAttributeString("rate", "1750")
            XmlWriter.WriteAttributeString("default", "yes")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("tax_item")
            XmlWriter.WriteAttributeString("id", "TAX")
            XmlWriter.WriteAttributeString("rate", "1000")
            XmlWriter.WriteAttributeString("default", "no")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            ' Item values are in hundredths, so Size loads as Large "1.00", Medium "0.00" and
            ' Small "-1.00". Every colour loads as "0.00".
            XmlWriter.WriteStartElement("default_options")
            XmlWriter.WriteStartElement("option_item")
            XmlWriter.WriteAttributeString("name", "Size")
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Large")
            XmlWriter.WriteAttributeString("value", "+100")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Medium")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Small")
            XmlWriter.WriteAttributeString("value", "-100")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("option_item")
            XmlWriter.WriteAttributeString("name", "Color")
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Black")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "White")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Red")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Orange")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Yellow")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Green")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Blue")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Pink")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("item")
            XmlWriter.WriteAttributeString("name", "Purple")
            XmlWriter.WriteAttributeString("value", "0")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            ' Three default zones are written. Only Zone 1 carries its own policy attribute. Their
            ' values are handed to ZoneDetails when the file is loaded.
            XmlWriter.WriteStartElement("shipping")
            XmlWriter.WriteAttributeString("policy", "perbasket")
            XmlWriter.WriteStartElement("zone")
            XmlWriter.WriteAttributeString("title", "Zone 1")
            XmlWriter.WriteAttributeString("taxrate", "0")
            XmlWriter.WriteAttributeString("taxexempt", "0")
            XmlWriter.WriteAttributeString("enabled", "1")
            XmlWriter.WriteAttributeString("peritem", "0")
            XmlWriter.WriteAttributeString("perpercent", "0")
            XmlWriter.WriteAttributeString("perbasket", "0")
            XmlWriter.WriteAttributeString("policy", "peritem")
            XmlWriter.WriteStartElement("description")
            XmlWriter.WriteRaw("UK. Within the mainland of the UK")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("maxshipping")
            XmlWriter.WriteAttributeString("threshold", "15000")
            XmlWriter.WriteAttributeString("price", "10000")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("minshipping")
            XmlWriter.WriteAttributeString("threshold", "0")
            XmlWriter.WriteAttributeString("price", "00")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("weights")
            XmlWriter.WriteStartElement("weight")
            XmlWriter.WriteAttributeString("limit", "10")
            XmlWriter.WriteAttributeString("price", "1000")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("weight")
            XmlWriter.WriteAttributeString("limit", "20")
            XmlWriter.WriteAttributeString("price", "2000")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("zone")
            XmlWriter.WriteAttributeString("title", "Zone 2")
            XmlWriter.WriteAttributeString("taxrate", "0")
            XmlWriter.WriteAttributeString("taxexempt", "0")
            XmlWriter.WriteAttributeString("enabled", "1")
            XmlWriter.WriteAttributeString("peritem", "0")
            XmlWriter.WriteAttributeString("perpercent", "0")
            XmlWriter.WriteAttributeString("perbasket", "0")
            XmlWriter.WriteStartElement("description")
            XmlWriter.WriteRaw("All countries in Europe")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("maxshipping")
            XmlWriter.WriteAttributeString("threshold", "15000")
            XmlWriter.WriteAttributeString("price", "10000")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("minshipping")
            XmlWriter.WriteAttributeString("threshold", "0")
            XmlWriter.WriteAttributeString("price", "00")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("weights")
            XmlWriter.WriteStartElement("weight")
            XmlWriter.WriteAttributeString("limit", "10")
            XmlWriter.WriteAttributeString("price", "1200")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("weight")
            XmlWriter.WriteAttributeString("limit", "20")
            XmlWriter.WriteAttributeString("price", "2400")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("zone")
            XmlWriter.WriteAttributeString("title", "Zone 3")
            XmlWriter.WriteAttributeString("taxrate", "0")
            XmlWriter.WriteAttributeString("taxexempt", "0")
            XmlWriter.WriteAttributeString("enabled", "1")
            XmlWriter.WriteAttributeString("peritem", "0")
            XmlWriter.WriteAttributeString("perpercent", "0")
            XmlWriter.WriteAttributeString("perbasket", "0")
            XmlWriter.WriteStartElement("description")
            XmlWriter.WriteRaw("All states in United States of America")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("maxshipping")
            XmlWriter.WriteAttributeString("threshold", "15000")
            XmlWriter.WriteAttributeString("price", "10000")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("minshipping")
            XmlWriter.WriteAttributeString("threshold", "0")
            XmlWriter.WriteAttributeString("price", "00")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("weights")
            XmlWriter.WriteStartElement("weight")
            XmlWriter.WriteAttributeString("limit", "10")
            XmlWriter.WriteAttributeString("price", "1600")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteStartElement("weight")
            XmlWriter.WriteAttributeString("limit", "20")
            XmlWriter.WriteAttributeString("price", "2800")
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndElement()
            XmlWriter.WriteEndDocument()
            XmlWriter.Flush()
            XmlWriter.Close()
            ' ShopHelper.addEncoding is run on the finished file only after the writer is closed,
            ' so the file is complete on disk first.
            ShopHelper.addEncoding(_newShopFileName)
            ' The shop folder is the path up to and including its last backslash. Templates are
            ' read from the config\templates folder under the application's startup path.
            Dim myShopPath As String = _newShopFileName.Substring(0, _newShopFileName.LastIndexOf("\") + 1)
            Dim myTemplatePath As String = GoApplication.StartupPath
            myTemplatePath &= "\config\templates\"
            ' CreateText replaces any existing file. The index template is read now but written
            ' only after the images are copied.
            Dim writer As System.IO.StreamWriter = System.IO.File.CreateText(myShopPath & "index.info")
            Dim templateReader As System.IO.StreamReader = New System.IO.StreamReader(myTemplatePath & "index.dat")

            Dim indexText As String = templateReader.ReadToEnd()
            ' File.Copy is called without overwrite, so Create throws if any of these images
            ' already exists in the shop's images folder. Images missing from the templates are
            ' skipped.
            If Not System.IO.Directory.Exists(myShopPath & "images") Then
                System.IO.Directory.CreateDirectory(myShopPath & "images")
            End If
            If System.IO.File.Exists(myTemplatePath & "main-home-1.jpg") Then
                System.IO.File.Copy(myTemplatePath & "main-home-1.jpg", myShopPath & "images\main-home-1.jpg")
            End If
            If System.IO.File.Exists(myTemplatePath & "home-product-1.jpg") Then
                System.IO.File.Copy(myTemplatePath & "home-product-1.jpg", myShopPath & "images\home-product-1.jpg")
            End If
            If System.IO.File.Exists(myTemplatePath & "home-product-2.jpg") Then
                System.IO.File.Copy(myTemplatePath & "home-product-2.jpg", myShopPath & "images\home-product-2.jpg")
            End If
            If System.IO.File.Exists(myTemplatePath & "home-product-3.jpg") Then
                System.IO.File.Copy(myTemplatePath & "home-product-3.jpg", myShopPath & "images\home-product-3.jpg")
            End If
            If System.IO.File.Exists(myTemplatePath & "home-product-4.jpg") Then
                System.IO.File.Copy(myTemplatePath & "home-product-4.jpg", myShopPath & "images\home-product-4.jpg")
            End If

            writer.Write(indexText)

            writer.Close()
            templateReader.Close()

            ' Each page follows the same pattern: a .dat template is copied to a same-named .info
            ' file. A missing template throws FileNotFoundException, and the files written before
            ' it remain.
            writer = System.IO.File.CreateText(myShopPath & "header.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "header.dat")
            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()

            writer = System.IO.File.CreateText(myShopPath & "footer.info")

            templateReader = New System.IO.StreamReader(myTemplatePath & "footer.dat")
            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()

            writer = System.IO.File.CreateText(myShopPath & "about.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "about.dat")

            writer.Write(templateReader.ReadToEnd())

            writer.Close()

            templateReader.Close()
            writer = System.IO.File.CreateText(myShopPath & "help.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "help.dat")
            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()
            writer = System.IO.File.CreateText(myShopPath & "terms.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "terms.dat")

            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()

            writer = System.IO.File.CreateText(myShopPath & "left.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "left.dat")

            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()

            writer = System.IO.File.CreateText(myShopPath & "right.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "right.dat")

            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()

            ' The cart template is the one file whose name changes: "cart.dat" becomes
            ' "_cart.info".
            writer = System.IO.File.CreateText(myShopPath & "_cart.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "cart.dat")
            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()


            writer = System.IO.File.CreateText(myShopPath & "checkout.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "checkout.dat")
            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()

            writer = System.IO.File.CreateText(myShopPath & "search.info")
            templateReader = New System.IO.StreamReader(myTemplatePath & "search.dat")
            writer.Write(templateReader.ReadToEnd())
            writer.Close()
            templateReader.Close()

            ' The shop's own keys.xml is seeded from the template. incrementKey reads it for every
            ' key except shop_key.
            writer = System.IO.File.CreateText(myShopPath & "keys.xml")
            templateReader = New System.IO.StreamReader(myTemplatePath & "keys.xml")

            writer.Write(templateReader.ReadToEnd())

            writer.Close()
            templateReader.Close()
        End Sub
        Friend Function GetTheme() As String
            Return theme
        End Function
        Friend Sub SetTheme(ByVal _themeName As String)
            theme = _themeName
        End Sub
        Friend Sub SetDefaultImagePath(ByVal _imagePath As String)
            DefaultImagePath = _imagePath
        End Sub
        ''' <summary>
        ''' Fills the field from GetImagePath the first time it is empty. Because a getter changes
        ''' the field, the next Save writes that folder into the DefaultImagePath attribute.
        ''' </summary>
        Friend Function GetDefaultImagePath() As String
            If DefaultImagePath = "" Then
                DefaultImagePath = GetImagePath()
            End If
            Return DefaultImagePath
        End Function
        Friend Function GetThumbx() As Integer
            Return thumbX
        End Function
        Friend Sub SetThumbx(ByVal _thumbx As Integer)
            thumbX = _thumbx
        End Sub
        Friend Function GetThumby() As Integer
            Return thumbY
        End Function
        ''' <summary>
        ''' The parameter has no declared type, so any value is converted at assignment. No 1..1000
        ''' clamp is applied here.
        ''' </summary>
        Friend Sub SetThumby(ByVal _thumby)
            thumbY = _thumby
        End Sub
        Friend Function GetThumbAspect() As String
            Return ThumbAspect
        End Function
        Friend Sub SetThumbAspect(ByVal _aspectXorY)
            ThumbAspect = _aspectXorY
        End Sub
        Friend Function GetLColEnabled() As Boolean
            Return leftColEnabled
        End Function
        Friend Sub SetLColEnabled(ByVal _status As Boolean)
            leftColEnabled = _status
        End Sub
        Friend Function GetRColEnabled() As Boolean
            Return rightColEnabled
        End Function
        Friend Sub SetRColEnabled(ByVal _status As Boolean)
            rightColEnabled = _status
        End Sub
        Friend Function GetHeader() As String
            Return header
        End Function
        Friend Function GetFooter() As String
            Return footer
        End Function
        Friend Function GetLColData() As String
            Return leftColData
        End Function
        Friend Sub SetLColData(ByVal _content As String)
            leftColData = _content
        End Sub
        Friend Function GetRColData() As String
            Return rightColData
        End Function
        Friend Sub SetRColData(ByVal _content As String)
            rightColData = _content
        End Sub
        ''' <summary>
        ''' Returns the live zone list. Save writes exactly the zones it contains, in their list
        ''' order.
        ''' </summary>
        Friend Function getZoneDetails() As ArrayList
            Return zonesList
        End Function
        ''' <summary>
        ''' Returns the first zone whose title equals the name exactly, case included. It returns
        ''' Nothing when there is no match.
        ''' </summary>
        Friend Function getZoneByName(ByVal _inName As String) As ZoneDetails
            For Each localZone As ZoneDetails In zonesList
                If localZone.getTitle().Equals(_inName) Then
                    Return localZone
                End If
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Throws for an index outside 0 to Count-1.
        ''' </summary>
        Friend Function getZoneByIndex(ByVal _index As Integer) As ZoneDetails
            Return zonesList.Item(_index)
        End Function
        ''' <summary>
        ''' Refuses, returning False, a zone that the list's Contains already finds. Another object
        ''' with the same title is still added.
        ''' </summary>
        Friend Function AddZone(ByVal _zd As ZoneDetails) As Boolean
            If zonesList.Contains(_zd) = True Then
                Return False
            Else
                zonesList.Add(_zd)
                Return True
            End If
        End Function
        ''' <summary>
        ''' Swaps the first zone with the same title for the given one at the same index. It does
        ''' nothing when no title matches and leaves the loop right after the change.
        ''' </summary>
        Friend Sub UpdateZone(ByVal _zd As ZoneDetails)
            Dim localZone As ZoneDetails
            For Each localZone In zonesList
                If localZone.getTitle().Equals(_zd.getTitle()) Then
                    Dim i As Integer = zonesList.IndexOf(localZone)
                    zonesList.Remove(localZone)
                    zonesList.Insert(i, _zd)
                    Exit Sub
                End If
            Next
        End Sub
        Friend Function GetEmail() As String
            Return email
        End Function
        Friend Sub SetEmail(ByVal _email As String)
            email = _email
        End Sub
        Friend Function GetShippingPolicy() As String
            Return shippingPolicy
        End Function
        Friend Sub SetShippingPolicy(ByVal _policy As String)
            shippingPolicy = _policy
        End Sub
        Friend Function GetName() As String
            Return name
        End Function
        Friend Sub SetName(ByVal _inName As String)
            name = _inName
        End Sub
        Friend Function GetAddress1() As String
            Return address1
        End Function
        Friend Sub SetAddress1(ByVal _address As String)
            address1 = _address
        End Sub
        Friend Function GetAddress2() As String
            Return address2
        End Function
        Friend Sub SetAddress2(ByVal _address As String)
            address2 = _address
        End Sub
        Friend Function GetPostalCode() As String
            Return postal
        End Function
        Friend Sub SetPostalCode(ByVal _code As String)
            postal = _code
        End Sub
        ''' <summary>
        ''' Reads the country field, which is loaded from and saved to the country element.
        ''' </summary>
        Friend Function GetState() As String
            Return country
        End Function
        Friend Sub SetState(ByVal _state As String)
            country = _state
        End Sub
        Friend Function GetCity() As String
            Return city
        End Function
        Friend Sub SetCity(ByVal _city As String)
            city = _city
        End Sub
        Friend Function GetTaxList() As PelradexLibrary.Collections.KeyedList
            Return taxItems
        End Function
        ''' <summary>
        ''' Returns the rate of the first tax item whose id equals the name, or 0 when none does.
        ''' </summary>
        Friend Function GetTaxRateByName(ByVal _taxname As String) As Decimal
            Dim rate As Decimal = 0.0
            For Each dE As DictionaryEntry In taxItems
                If dE.Key = _taxname Then
                    rate = dE.Value
                    Exit For
                End If
            Next
            Return rate
        End Function
        Friend Sub SetTaxList(ByVal _taxList As PelradexLibrary.Collections.KeyedList)
            taxItems = _taxList
        End Sub
        Friend Function GetDefaultTaxName() As String
            Return DefaultTaxname
        End Function
        ''' <summary>
        ''' The default rate text is set by Load or SetDefaultTaxRate but is not written by Save,
        ''' which relies only on the default name.
        ''' </summary>
        Friend Function GetDefaultTaxRate() As String

            Return DefaultTaxRate
        End Function
        Friend Sub SetDefaultTaxName(ByVal _taxname As String)
            DefaultTaxname = _taxname
        End Sub
        Friend Sub SetDefaultTaxRate(ByVal _taxrate As String)
            DefaultTaxRate = _taxrate
        End Sub
        Friend Sub SetFullname(ByVal _inName As String)
            fullname = _inName
        End Sub
        Friend Function GetFullname() As String
            Return fullname
        End Function
        ''' <summary>
        ''' Stores the number unchanged and always returns True. The check through
        ''' VerifyTelephoneNum happens only in Load.
        ''' </summary>
        Friend Function SetTelephone(ByVal _inNum As String) As Boolean
            telephone = _inNum
            Return True
        End Function
        Friend Function GetTelephone() As String
            Return telephone
        End Function
        Friend Function SetCompanyName(ByVal _inName As String) As Boolean
            companyname = _inName
            Return True
        End Function
        Friend Function GetCompanyName() As String
            Return companyname
        End Function
        Friend Function GetFTPHostname() As String
            Return ftpHostname
        End Function
        Friend Sub SetFTPHostname(ByVal _name As String)
            ftpHostname = _name
        End Sub
        Friend Function GetFTPPassive() As Boolean
            Return ftpPasv
        End Function
        Friend Sub SetFTPPassive(ByVal _pasv As Boolean)
            ftpPasv = _pasv
        End Sub
        Friend Function GetFTPPort() As Integer
            Return ftpPort
        End Function
        Friend Sub SetFTPPort(ByVal _port As Integer)
            ftpPort = _port
        End Sub
        Friend Function GetFTPPwd() As String
            Return ftpPwd
        End Function
        Friend Sub SetFTPPwd(ByVal _pwd As String)
            ftpPwd = _pwd
        End Sub
        Friend Function GetFTPUser() As String
            Return ftpUser
        End Function
        Friend Sub SetFTPUser(ByVal _user As String)
            ftpUser = _user
        End Sub
        Friend Function GetFTPPath() As String
            Return ftpPath
        End Function
        Friend Sub SetFTPPath(ByVal _path As String)
            ftpPath = _path
        End Sub
        Friend Sub SetCurrency(ByVal _currency As Integer)
            myCurrency = _currency
        End Sub
        Friend Function GetCurrency() As Integer
            Return myCurrency
        End Function
        ''' <summary>
        ''' Maps the currency code: 0 gives "3", 1 gives "1", 2 gives "2" and 3 gives "4". Any other
        ''' value gives "3".
        ''' </summary>
        Friend Function GetCheckoutCurrency() As String
            Select Case myCurrency

                Case Is = 0
                    Return "3"
                Case Is = 1
                    Return "1"
                Case Is = 2
                    Return "2"
                Case Is = 3
                    Return "4"
                Case Else
                    Return "3"
            End Select
        End Function
        Friend Sub SetCurrentIndexPage(ByVal _indexPage As String)
            currentIndexPage = _indexPage
        End Sub
        Friend Function GetCurrentIndexPage() As String
            Return currentIndexPage
        End Function
        Friend Sub SetCreatedDate(ByVal _date As String)
            createdDate = _date
        End Sub
        Friend Function GetCreatedDate() As String
            Return createdDate
        End Function
        Friend Sub SetCreatedTime(ByVal _time As String)
            createdTime = _time
        End Sub
        Friend Function GetCreatedTime() As String
            Return createdTime
        End Function
        Friend Sub SetPublishDate(ByVal _date As String)
            lastPubDate = _date
        End Sub
        Friend Function GetPublishDate() As String
            Return lastPubDate
        End Function
        Friend Sub SetGeneratedDate(ByVal _date As String)
            lastGenDate = _date
        End Sub
        Friend Function GetGeneratedDate() As String
            Return lastGenDate
        End Function
        Friend Sub SetArchivedDate(ByVal _date As String)
            lastArchived = _date
        End Sub
        Friend Function GetArchivedDate() As String
            Return lastArchived
        End Function
        Friend Sub SetFtpPasv(ByVal _pasv As Boolean)
            ftpPasv = _pasv
        End Sub
        ''' <summary>
        ''' No return type is declared, so the id string comes back as Object.
        ''' </summary>
        Friend Function GetShopId()
            Return pelradex_shop_id
        End Function
        Friend Sub SetShopId(ByVal _shopid As String)
            pelradex_shop_id = _shopid
        End Sub
        Friend Function GetOrderServerPassword()
            Return order_server_pw
        End Function
        Friend Sub SetOrderServerPassword(ByVal _password As String)
            order_server_pw = _password
        End Sub
        Friend Function GetFtpPasv() As Boolean
            Return ftpPasv
        End Function
        Friend Function GetKeywords() As String
            Return keywords
        End Function
        Friend Sub SetKeywords(ByVal _keywords As String)
            keywords = _keywords
        End Sub
        Friend Function GetMetaTitle() As String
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
        Friend Function GetDescription() As String
            Return site_description
        End Function
        Friend Sub SetDescription(ByVal _inDescription As String)
            site_description = _inDescription
        End Sub
        ''' <summary>
        ''' With True this returns the folder plus file name, for example "C:\shops\demo\demo.xml".
        ''' With False it returns just the name.
        ''' </summary>
        Friend Function GetFileName(ByVal _withPath As Boolean) As String
            If _withPath = True Then
                Return myShopPath & myFilename
            Else
                Return myFilename
            End If
        End Function
        ''' <summary>
        ''' A name without a backslash changes only the file name and keeps the folder. A full path
        ''' is split as in the constructor: "D:\s\x.xml" gives "x.xml" and "D:\s\".
        ''' </summary>
        Friend Sub SetFileName(ByVal _fileName As String)
            If _fileName.IndexOf("\") = -1 Then
                myFilename = _fileName
            Else
                myFilename = _fileName.Remove(0, _fileName.LastIndexOf("\") + 1)
                myShopPath = _fileName.Substring(0, _fileName.LastIndexOf("\")) & "\"
            End If
        End Sub
        Friend Function GetFilePath() As String
            Return myShopPath
        End Function
        ''' <summary>
        ''' The shop folder already ends with a backslash, so for "C:\shops\demo\" this returns
        ''' "C:\shops\demo\\images".
        ''' </summary>
        Friend Function GetImagePath() As String
            Return myShopPath & "\images"
        End Function
        ''' <summary>
        ''' Shop keys come from keys.xml in the application's config folder. The product, info,
        ''' category and preview keys come from the shop's own keys.xml.
        ''' </summary>
        Friend Function GetNextShopKey() As String
            Return incrementKey("shop_key")
        End Function
        Friend Function GetNextProductKey() As String
            Return incrementKey("product_key")
        End Function
        Friend Function GetNextInfoKey() As String
            Return incrementKey("info_key")
        End Function
        Friend Function GetNextCategoryKey() As String
            Return incrementKey("category_key")
        End Function
        Friend Function GetNextPreviewKey() As String
            Return incrementKey("preview_key")
        End Function
        ''' <summary>
        ''' Returns the key currently stored under _keyName and writes the next one back, so
        ''' successive calls hand out successive keys. A key is a four-character prefix followed by
        ''' three digits. Stored "ifaa001" returns "ifaa001" and leaves "ifaa002".
        ''' </summary>
        Private Function incrementKey(ByVal _keyName As String) As String
            Dim myDoc As New Xml.XmlDocument
            myDoc.XmlResolver = Nothing
            Dim keysFile As String = ""
            If _keyName = "shop_key" Then
                keysFile = GoApplication.StartupPath & "\config\keys.xml"
            Else
                keysFile = myShopPath & "\keys.xml"
            End If
            myDoc.Load(keysFile)
            Dim strRet As String = myDoc.DocumentElement.SelectSingleNode(_keyName)?.InnerText

            ' A missing info_key node is created and seeded with "ifaa001". Any other key name
            ' must already exist, and a stored value shorter than seven characters makes Substring
            ' throw.
            If strRet Is Nothing And _keyName = "info_key" Then
                Dim myNode As Xml.XmlElement = myDoc.CreateElement(_keyName)

                myNode.InnerText = "ifaa001"
                myDoc.DocumentElement.AppendChild(myNode)
                strRet = myDoc.DocumentElement.SelectSingleNode(_keyName).InnerText
            End If
            Dim myPrefix As String = strRet.Substring(0, 4)
            Dim myKeyNo As New Integer
            myKeyNo = Integer.Parse(strRet.Substring(4, 3)) + 1
            Dim strNuKeyNo As String = myKeyNo.ToString()
            ' Pads the number back to three digits, so 7 becomes "007" and 45 becomes "045".
            If strNuKeyNo.Length = 1 Then
                strNuKeyNo = "00" & strNuKeyNo
            ElseIf strNuKeyNo.Length = 2 Then
                strNuKeyNo = "0" & strNuKeyNo
            End If
            ' When the next number would be 999 it is reset to "001" and the last two prefix
            ' characters advance. "ifaa998" returns itself and leaves "ifab001". A fourth
            ' character of 'z' (122) or 'Z' (90) becomes 'a' (97) and carries into the third, so
            ' "ifaz998" leaves "ifba001".
            If strNuKeyNo = "999" Then
                strNuKeyNo = "001"
                Dim encoding As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
                Dim incrementChars As Byte() = encoding.GetBytes(myPrefix.Substring(2, 2).ToCharArray)
                Dim x As Integer = Integer.Parse(incrementChars.GetValue(0).ToString)
                Dim y As Integer = Integer.Parse(incrementChars.GetValue(1).ToString)
                If y = 122 Or y = 90 Then
                    y = 97
                    x = x + 1
                Else
                    y = y + 1
                End If


                incrementChars(0) = x
                incrementChars(1) = y

                Dim chars() As Char = encoding.GetChars(incrementChars)
                myPrefix = strRet.Substring(0, 2) & chars(0).ToString & chars(1).ToString
            End If
            ' The file is saved on every call, so a key is not handed out twice across calls or
            ' runs.
            myDoc.DocumentElement.SelectSingleNode(_keyName).InnerText = myPrefix & strNuKeyNo
            myDoc.Save(keysFile)
            myDoc = Nothing
            Return strRet
        End Function
    End Class
End Namespace
