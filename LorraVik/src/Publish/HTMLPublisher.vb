' Turns a shop's XML data and its theme's include files into a static web site: one HTML page per
' category, product and special page, plus products.js, a URL list, a sitemap and an RSS feed.
' Init must run first. It sets shop_web_path and builds masterHeader, themeHeader and
' leftHandLinks, which every Generate method copies and fills by replacing #SF3 tokens through
' UpdateString. RenameList maps data-file .htm names to display names, and GetRealName and
' GetRealPath read it for file names and links, so it must be filled before pages are written.
' Images met along the way queue in Imagelist for DumpImages, and names gather in _SitemapUrl and
' _ImageUrl for CreateSiteMaps.
Imports System.Drawing.Imaging
Imports LorraVik.Classes
Imports System.text.regularexpressions

Namespace Publish
Friend Class HTMLPublisher

    ''' <summary>
    ''' The shop being published. Init sets it, and every method that needs shop settings, option
    ''' lists or the default image folder reads it, so Init must run before any of them.
    ''' </summary>
    Private shopData As ShopData
    Private template_path As String
    Private theme_path As String
    ''' <summary>
    ''' Shared, so every instance writes pages into the folder that the most recent Init call
    ''' derived. GetRealPath, RealFile and the thumbnail lookups all build paths from it. It ends in
    ''' a backslash, so names are appended to it with no separator.
    ''' </summary>
    Private Shared shop_web_path As String
    ''' <summary>
    ''' The shop data folder exactly as GetFilePath returns it. The cart, checkout and search pages
    ''' read their _cart.info, checkout.info and search.info files by appending the name straight
    ''' onto this value.
    ''' </summary>
    Private shop_dat_path As String
    Private js_path As String
    Private productData As ProductData
    Private categoryData As CategoryData
    ''' <summary>
    ''' HTML text for the currency symbol. It stays the dollar sign until Init maps GetCurrency, and
    ''' it is pasted into #SF3.CURRENCY# and #SF3.CURRENCYCODE# on listings and product pages.
    ''' </summary>
    Private currencyCode As String = "$"
    ''' <summary>
    ''' Contents of templateHeader.dat with the shop name and custom meta already filled in. Each
    ''' page takes a String.Copy and fills its own tokens in that copy, so this master text stays
    ''' untouched from page to page.
    ''' </summary>
    Private masterHeader As String
    ''' <summary>
    ''' Category menu HTML, built once in Init. UpdateLinks later rewrites its data-file links to
    ''' display-name pages, and every page header pastes it into #SF3.LEFTHANDLINK#.
    ''' </summary>
    Private leftHandLinks As String
    Private rightHandLinks As String
    ''' <summary>
    ''' The theme's header.inc after Init has expanded or removed its major-links block. Every page
    ''' pastes it into #SF3.THEMEHEADER#.
    ''' </summary>
    Private themeHeader As String
    ''' <summary>
    ''' Writer used by the cart, checkout, search, info, index, category list and JavaScript
    ''' methods. GenerateCategoryFile and GenerateProductFile declare their own local writer with
    ''' the same name instead.
    ''' </summary>
    Private myWriter As IO.StreamWriter
    Private myReader As IO.StreamReader
    ''' <summary>
    ''' Display names offered for confirmation, keyed by file name. AddRenameItem keeps only the
    ''' first name given for each file.
    ''' </summary>
    Private renameItems As PelradexLibrary.Collections.KeyedList

    ''' <summary>
    ''' Core of the naming scheme. The key is a data file name with .xml changed to .htm, and the
    ''' value is the display name that GetRealName turns into the published file name and link
    ''' target.
    ''' </summary>
    Private RenameList As PelradexLibrary.Collections.KeyedList
    ''' <summary>
    ''' Images to copy into the web folder, keyed by source path with the destination path as value.
    ''' Addimage fills it and DumpImages copies the files.
    ''' </summary>
    Private Imagelist As PelradexLibrary.Collections.KeyedList
    ''' <summary>
    ''' Theme problems keyed by token and file name, handed out by GetThemeError.
    ''' </summary>
    Private ThemeError As PelradexLibrary.Collections.KeyedList

    ''' <summary>
    ''' Page file names (key) and descriptions (value) gathered while publishing. CreateSiteMaps
    ''' writes one URL for each key.
    ''' </summary>
    Friend _SitemapUrl As New Classes.Collections.VBKeyedList
    ''' <summary>
    ''' Image names relative to the images folder. Thumbnails carry the owning product's data file
    ''' name as their value, so CreateFroogleFeed can find them through GetThumbFile.
    ''' </summary>
    Friend _ImageUrl As New Classes.Collections.VBKeyedList

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Registers a published page for the URL list and the sitemap. The key may still hold spaces
    ''' or characters such as &amp; or ?, because CreateSiteMaps applies the underscore and
    ''' RemoveIllegalChars mapping when it writes each entry.
    ''' </summary>
    Friend Sub AddtoURLMap(ByVal _filename As String, ByVal _description As String)
        _SitemapUrl.Add(_filename, _description)
    End Sub
    Friend Sub AddtoURLMap(ByVal _filename As String)
        _SitemapUrl.Add(_filename, "")

    End Sub

    Friend Sub AddtoImageUrl(ByVal _filename As String)
        AddtoImageUrl(_filename, "")
    End Sub

    ''' <summary>
    ''' Keys are stored without the images folder because CreateSiteMaps puts images/ in front of
    ''' each, so a leading images\ is stripped here. The value is empty except for thumbnails, where
    ''' it holds the product's data file name.
    ''' </summary>
    Friend Sub AddtoImageUrl(ByVal _filename As String, ByVal value As String)
        If _filename.ToUpper.StartsWith("IMAGES\") Then
            _filename = _filename.Replace("images\", "")
        End If
        _ImageUrl.Add(_filename, value)
    End Sub

    Friend Function GetTemplatePath() As String
        Return template_path
    End Function

    Friend Function GetCurrencyCode() As String
        Return currencyCode
    End Function

    Friend Function GetJSPath() As String
        Return js_path
    End Function

    ''' <summary>
    ''' Must run once per publish before any Generate method. It fixes the output folder, the
    ''' currency symbol and the three shared header pieces. It also replaces the four KeyedLists, so
    ''' rename entries and queued images from an earlier run are dropped.
    ''' </summary>
    Friend Sub Init(ByVal _shopData As ShopData)

        shopData = _shopData

        ' Template, theme and script folders hang off the application folder. A theme is a named
        ' folder there that holds templateHeader.dat, header.inc, config.xml, footer.inc and the
        ' .inc page templates.
        template_path = Application.StartupPath & "\config\templates\"
        theme_path = Application.StartupPath & "\themes\" & _shopData.GetTheme & "\"
        js_path = Application.StartupPath & "\config\js\"
        ' GetFilePath ends in a backslash, since the category loop below appends names straight
        ' onto it. Two cuts at the last backslash climb one folder: D:\Shops\Demo\Data\ becomes
        ' D:\Shops\Demo\Data, then D:\Shops\Demo, and the result is D:\Shops\Demo\web\.
        shop_web_path = _shopData.GetFilePath
        shop_web_path = shop_web_path.Substring(0, shop_web_path.LastIndexOf("\"))
        shop_web_path = shop_web_path.Substring(0, shop_web_path.LastIndexOf("\"))
        shop_web_path += "\web\"
        'Shop_dat_path
        shop_dat_path = _shopData.GetFilePath

        renameItems = New PelradexLibrary.Collections.KeyedList
        RenameList = New PelradexLibrary.Collections.KeyedList
        Imagelist = New PelradexLibrary.Collections.KeyedList
        ThemeError = New PelradexLibrary.Collections.KeyedList()
        'setup currency code
        If _shopData.GetCurrency.Equals(1) Then
            currencyCode = "&pound;"
        ElseIf _shopData.GetCurrency.Equals(2) Then
            currencyCode = "&euro;"
        ElseIf _shopData.GetCurrency.Equals(3) Then
            currencyCode = "&curren;"
        Else
            currencyCode = "$"
        End If
        ShopHelper.LogEntry("Setting currency to " & currencyCode)
        ShopHelper.LogEntry("Reading generic header")


        ' Without templateHeader.dat the method stops after a message, leaving masterHeader,
        ' themeHeader and leftHandLinks unset. Every Generate method copies these, so publishing
        ' depends on this check passing.
        If Not IO.File.Exists(theme_path & "templateHeader.dat") Then
            SFASK.AskQuestion("Theme Does not Exist", "Error", MessageBoxButtons.OK)
            Return
        End If

        myReader = New IO.StreamReader(theme_path & "templateHeader.dat")
        masterHeader = myReader.ReadToEnd
        myReader.Close()
        ' Tokens filled here are the same on every page, so they are set once in the master copy
        ' rather than on each page.
        masterHeader = masterHeader.Replace("#SF3.SHOPNAME#", _shopData.GetName)

        'Update metaTags
        masterHeader = masterHeader.Replace("#SF3.CUSTOMMETA#", _shopData.CurrentShopOptions.ExtraMeta)

        ' get the themes header
        myReader = New IO.StreamReader(theme_path & "header.inc")
        themeHeader = myReader.ReadToEnd
        myReader.Close()

        ShopHelper.LogEntry("Constructing major links")

        ' The major-links block runs from #SF3.MAJORLINKSSTART# to #SF3.MAJORLINKSEND#. The added
        ' 21 and 19 are the lengths of those two tokens, so each Remove cuts a whole token out.
        ' With no links, the whole block is dropped, tokens included.
        If themeHeader.IndexOf("#SF3.MAJORLINKSSTART#") <> -1 Then
            If _shopData.GetLinks.Keys.Count = 0 Then
                Dim start As String = themeHeader.Substring(0, themeHeader.IndexOf("#SF3.MAJORLINKSSTART#"))
                themeHeader = themeHeader.Remove(0, themeHeader.IndexOf("#SF3.MAJORLINKSEND#") + 19)
                themeHeader = start & themeHeader
            Else

                ' With links, the header is split three ways: start holds the text before the
                ' start token, toRepeat the body between the tokens, and themeHeader whatever
                ' follows the end token.
                Dim start As String = themeHeader.Substring(0, themeHeader.IndexOf("#SF3.MAJORLINKSSTART#"))
                themeHeader = themeHeader.Remove(0, themeHeader.IndexOf("#SF3.MAJORLINKSSTART#") + 21)
                Dim toRepeat As String = themeHeader.Substring(0, themeHeader.IndexOf("#SF3.MAJORLINKSEND#"))
                themeHeader = themeHeader.Remove(0, themeHeader.IndexOf("#SF3.MAJORLINKSEND#") + 19)

                Dim content As String = ""
                Dim c As Integer = 0

                For Each entry As DictionaryEntry In _shopData.GetLinks

                    ' The counter picks out the last link, whose copy gets the class
                    ' menubartoptabend in place of menubartoptab. With two links, the first copy
                    ' keeps menubartoptab and the second gets menubartoptabend.
                    If Threading.Interlocked.Increment(c) = _shopData.GetLinks.Count Then
                        toRepeat = toRepeat.Replace("menubartoptab", "menubartoptabend")
                    End If
                    ' Replace runs over all of content, but earlier copies have already lost their
                    ' tokens, so only the copy just appended is filled. Names go through
                    ' ValidateString. Targets go through RemoveIllegalChars, which leaves http and
                    ' https addresses untouched.
                    content += toRepeat.Clone

                    content = content.Replace("#majorlinks.uri#", RemoveIllegalChars(entry.Value.ToString))
                    content = content.Replace("#majorlinks.name#", ValidateString(entry.Key.ToString))
                Next

                ShopHelper.LogEntry("Major links constructed, changing any home.htm to index.html")
                ' Applied to the finished block, so any link target containing home.htm points at
                ' the published index.html home page instead.
                content = content.Replace("home.htm", "index.html")
                ShopHelper.LogEntry("Inserting major links")
                'insert content back into theme header info
                themeHeader = start & content & themeHeader
            End If
        End If

        'build leftHandLinks String
        ShopHelper.LogEntry("Constructing main category menu")

        ' config.xml supplies the per-category link template at /config/header/link_text and the
        ' text for a shop with no categories at /config/no_categories.
        Dim xmlConfigDoc As New Xml.XmlDocument
        xmlConfigDoc.Load(theme_path + "config.xml")
        Dim htmlContent As String = ""

        'Insert No Category logic
        If _shopData.GetCategories.Count > 0 Then
            Dim catItemsDoc As New Xml.XmlDocument
            Dim template As String = xmlConfigDoc.DocumentElement.SelectSingleNode("/config/header/link_text").InnerText

            ' Each entry in GetCategories is a data file id whose XML sits in the shop folder as
            ' id.xml. Only active categories add a link. The link points at id.htm, which
            ' UpdateLinks later turns into the display-name file.
            For Each x As String In _shopData.GetCategories
                Dim category As New CategoryData(_shopData.GetFilePath & x & ".xml")
                If category.GetActive Then

                    ' String.Copy gives a fresh template text for each category. As with the major
                    ' links, the token replacements only find tokens in the copy just appended.
                    htmlContent += String.Copy(template)
                    Dim catPath As String = _shopData.GetFilePath & x & ".xml"
                    catItemsDoc.Load(_shopData.GetFilePath & x & ".xml")
                    htmlContent = htmlContent.Replace("#category.id#", x & ".htm")
                    htmlContent = htmlContent.Replace("#category.name#", ValidateString(catItemsDoc.DocumentElement.Attributes.GetNamedItem("name").Value))
                End If
            Next
        Else
            leftHandLinks = xmlConfigDoc.DocumentElement.SelectSingleNode("/config/no_categories").InnerText
        End If
        htmlContent += vbNewLine & vbNewLine

        If (_shopData.GetLColEnabled) = True Then

        Else

            htmlContent += ""
        End If
        ' #t# and #nl# in the link template stand for a tab and a new line. They are expanded here
        ' so that pages receive plain layout characters.
        leftHandLinks = htmlContent.Replace("#t#", vbTab)
        leftHandLinks = leftHandLinks.Replace("#nl#", vbNewLine)
    End Sub


    ''' <summary>
    ''' Called from PelraDexLink, so every page part that passes through it gets its column tokens
    ''' filled. Column HTML goes through HotSpotPublish, which rewrites local image references and
    ''' queues those images for copying.
    ''' </summary>
    Friend Sub AddColumns(ByRef _html As String)
        If _html.Contains("#SF3.COL_LEFT#") Then
            _html = _html.Replace("#SF3.COL_LEFT#", HotSpotPublish(shopData.GetLColData))
        End If
        If _html.Contains("#SF3.COL_RIGHT#") Then
            _html = _html.Replace("#SF3.COL_RIGHT#", HotSpotPublish(shopData.GetRColData))
        End If

    End Sub
    ''' <summary>
    ''' The first display name given for a file wins; later calls for the same file are ignored.
    ''' </summary>
    Friend Sub AddRenameItem(ByVal _fileName As String, ByVal _realName As String)
        If Not renameItems.Contains(_fileName) Then
            renameItems.Add(_fileName, _realName)
        End If

    End Sub
    'Return list for confirmation prior to publish
    Friend Function GetRenameItems() As PelradexLibrary.Collections.KeyedList
        Return renameItems
    End Function


    Friend Function GetRenameList() As PelradexLibrary.Collections.KeyedList
        Return RenameList
    End Function

    ''' <summary>
    ''' Adds to RenameList without the duplicate check that the two Add_Rename_List methods make.
    ''' </summary>
    Friend Sub RenameList_add(ByVal File, ByVal RealName)

        RenameList.Add(File, RealName)

    End Sub

    'Add filename to the rename_list then replace links with New File name
    Friend Sub Add_Rename_List_CategoryFileName(ByVal _catNode As TreeNode)

        categoryData = New CategoryData(_catNode.Tag.ToString)
        Dim realFile As String = categoryData.GetFileName(False).Replace(".xml", ".htm")

        If Not RenameList.Contains(realFile) Then
            RenameList.Add(realFile, _catNode.Text)
            AddtoURLMap(_catNode.Text & ".htm", _catNode.Text)
        End If
    End Sub


    'Add filename to the rename_list then replace links with New File name
    Friend Sub UpdateLinks()

        For Each entry As DictionaryEntry In GetRenameList()
            leftHandLinks = leftHandLinks.Replace(entry.Key, RemoveIllegalChars(entry.Value.ToString.Replace(" ", "_")) & ".htm")
        Next
    End Sub

    'Add filename to the rename_list then replace links with New File name
    Friend Sub Add_Rename_List_ProductFile(ByVal _prodNode As TreeNode)

        productData = New ProductData("" + _prodNode.Tag, shopData)
        Dim realFile As String = productData.GetFileName(False).Replace(".xml", ".htm")

        If Not RenameList.Contains(realFile) Then
            RenameList.Add(realFile, productData.GetName)
            AddtoURLMap(productData.GetName & ".htm", productData.GetName)
        End If
    End Sub

    ''' <summary>
    ''' Turns a bare data id into its published name without the extension. pr7 becomes pr7.xml; if
    ''' RenameList maps pr7.htm to Red Mug, GetRealName gives Red_Mug.htm, and dropping .htm leaves
    ''' Red_Mug. An id missing from RenameList yields an empty string.
    ''' </summary>
    Friend Function GetRealProductName(ByVal item As String) As String
        item += ".xml"
        Dim _strictFile As String = GetRealName(item)
        _strictFile = _strictFile.Replace(".htm", "")
        Return _strictFile
    End Function

    ''' <summary>
    ''' Identical to GetRealProductName. Categories and products share RenameList, so either method
    ''' resolves any registered id.
    ''' </summary>
    Friend Function GetRealCategoryname(ByVal item As String) As String
        item += ".xml"
        Dim _strictFile As String = GetRealName(item)
        _strictFile = _strictFile.Replace(".htm", "")
        Return _strictFile
    End Function

    ''' <summary>
    ''' Drops any folder part and swaps .xml for .htm, then looks that name up in RenameList. A
    ''' match returns the display name with spaces as underscores, cleaned by RemoveIllegalChars,
    ''' plus .htm: C:\Data\pr7.xml, with pr7.htm mapped to Red Mug, gives Red_Mug.htm. With no match
    ''' the result is just .htm, so an unregistered file publishes to a page named .htm.
    ''' </summary>
    Friend Function GetRealName(ByVal filename As String) As String
        Dim file As String = filename
        Dim newName As String = ""
        Dim found As String = ""
        Dim realName As String = ""
        For Each entry As DictionaryEntry In GetRenameList()
            found = entry.Key.ToString
            realName = filename.Remove(0, filename.LastIndexOf("\") + 1).Replace(".xml", ".htm")
            If found = realName Then
                If found.EndsWith(".htm") Then
                    found = found.Substring(0, found.Length - 4)
                End If
                newName = RemoveIllegalChars(entry.Value.ToString.Replace(" ", "_"))
                newName = newName.Replace("home.htm", "index.html")
                Exit For
            End If
        Next

        file = newName & ".htm"
        Return file
    End Function

    Friend Function RemoveIllegalChars(ByVal filename As String) As String
        If filename.ToUpper.StartsWith("HTTP://") OrElse filename.ToUpper.StartsWith("HTTPS://") Then

        Else
            filename = filename.Replace(":", "_")
            filename = filename.Replace("*", "_")
            filename = filename.Replace("?", "_")
            filename = filename.Replace("<", "_")
            filename = filename.Replace(">", "_")
            filename = filename.Replace("¦", "_")
            filename = filename.Replace("|", "_")
            filename = filename.Replace("\", "_")
            filename = filename.Replace("/", "_")
            filename = filename.Replace("&", "_")
            filename = filename.Replace("""", "_")
        End If
        Return filename
    End Function

    ''' <summary>
    ''' GetRealName throws away the folder part of Filename, so the page always lands directly in
    ''' shop_web_path, whatever folder the caller passes. The _shopWebPath argument of
    ''' GenerateProductFile reaches this result only through the file name.
    ''' </summary>
    Friend Function GetRealPath(ByVal Filename As String) As String
        Return shop_web_path & RemoveIllegalChars(GetRealName(Filename))
    End Function


    ''' <summary>
    ''' Rewrites image references in user HTML so they point into the published images folder, and
    ''' queues each source file for DumpImages. Splitting on the double quote puts each quoted
    ''' attribute value in its own piece. Each piece is checked, possibly rewritten, and the pieces
    ''' are joined back with their quotes.
    ''' </summary>
    Friend Function HotSpotPublish(ByVal _html As String) As String
        Dim bFileStart As Boolean = False
        Dim fileAndPath As String
        Dim strLen As Integer = 0
        Dim pos As Integer = 0
        HotSpotPublish = ""
        If _html = "" Then
            Return ""
        End If

        For Each x As String In _html.Split(Chr(34))
            If x.StartsWith("file:///") Then
                fileAndPath = x.Remove(0, 7)
                x = x.Remove(0, x.LastIndexOf("/"))
                x = "images" & x
                RealFile(fileAndPath)
            End If

            ' A quoted value that ends in one of the four extensions, in any letter case, and
            ' names an existing local file becomes images/ plus its file name, and ActualImage
            ' queues it. Values already starting with images/, including those just rewritten
            ' above, and paths not on disk pass through unchanged. A failure inside the Try is
            ' swallowed and publishing goes on.
            If x.ToLower.EndsWith(".jpg") Or x.ToLower.EndsWith(".bmp") Or x.ToLower.EndsWith(".gif") Or x.ToLower.EndsWith(".png") Then
                If Not x.StartsWith("images/") Then
                    If IO.File.Exists(x) Then

                        fileAndPath = x
                        Try
                            x = x.Remove(0, x.LastIndexOf("\") + 1)
                            x = "images/" & x

                            ActualImage(fileAndPath)

                        Catch ex As Exception

                        End Try

                    End If
                End If
            End If

            ' Each piece is written after a quote, so the joined output starts with one surplus
            ' quote. The Remove after the loop drops it, leaving exactly the original quote marks.
            HotSpotPublish += Chr(34) & x

        Next

        HotSpotPublish = HotSpotPublish.Remove(0, 1)
        ' Turns the attribute align=baseline into a bare slash, so an img tag that ended with that
        ' attribute becomes self-closing.
        HotSpotPublish = HotSpotPublish.Replace("align=baseline", "/")
    End Function

    ''' <summary>
    ''' Every value that UpdateString inserts passes through here, so pound signs reach pages and
    ''' scripts as &amp;pound; and single quotes as &amp;#39;.
    ''' </summary>
    Friend Function AmpString(ByVal _string As String) As String
        _string = _string.Replace("£", "&pound;")
        _string = _string.Replace("'", "&#39;")
        Return _string
    End Function

    ''' <summary>
    ''' Turns a reference taken from page HTML back into a local path. Editor entities become
    ''' characters again, %20 becomes a space, slashes become backslashes, and the leading slash
    ''' left by HotSpotPublish is dropped. The copy source is that path if it exists, otherwise the
    ''' same name in the shop's default image folder. If neither exists, nothing is queued.
    ''' </summary>
    Friend Function RealFile(ByVal _htmlfile As String)
        Dim _name As String = ""
        _htmlfile = _htmlfile.Replace("&pound;", "£")
        _htmlfile = _htmlfile.Replace("&euro;", "€")
        _htmlfile = _htmlfile.Replace("&amp;", "&")
        _htmlfile = _htmlfile.Replace("&#169;", "©")
        _htmlfile = _htmlfile.Replace("&#174;", "®")
        _htmlfile = _htmlfile.Replace("&#8220;", Chr(34))
        _htmlfile = _htmlfile.Replace("&#8221;", Chr(34))

        _htmlfile = _htmlfile.Replace("images//", "file://")
        _htmlfile = _htmlfile.Replace("/", "\")
        _htmlfile = _htmlfile.Replace("%20", " ")

        _htmlfile = _htmlfile.Remove(0, 1)
        If _htmlfile.LastIndexOf("\") > 0 Then
            ' _name keeps its leading backslash, for example \cup.jpg, so shop_web_path & images &
            ' _name gives the web folder's images\cup.jpg.
            _name = _htmlfile.Remove(0, _htmlfile.LastIndexOf("\"))
        Else : _name = _htmlfile
        End If

        If IO.File.Exists(_htmlfile) Then
            Addimage(_htmlfile, shop_web_path & "images" & _name)
        ElseIf IO.File.Exists(shopData.GetDefaultImagePath + _name) Then
            Addimage(shopData.GetDefaultImagePath + _name, shop_web_path & "images" & _name)

        End If
        Return _htmlfile
    End Function

    ''' <summary>
    ''' Same decoding as RealFile, but for a plain local path that HotSpotPublish found on disk. No
    ''' leading character is dropped, and there is no fallback to the default image folder, so a
    ''' missing file is simply not queued.
    ''' </summary>
    Friend Function ActualImage(ByVal _htmlfile As String)
        Dim _name As String = ""
        _htmlfile = _htmlfile.Replace("&pound;", "£")
        _htmlfile = _htmlfile.Replace("&euro;", "€")
        _htmlfile = _htmlfile.Replace("&amp;", "&")
        _htmlfile = _htmlfile.Replace("&#169;", "©")
        _htmlfile = _htmlfile.Replace("&#174;", "®")
        _htmlfile = _htmlfile.Replace("&#8220;", Chr(34))
        _htmlfile = _htmlfile.Replace("&#8221;", Chr(34))
        _htmlfile = _htmlfile.Replace("images//", "file://")
        _htmlfile = _htmlfile.Replace("/", "\")
        _htmlfile = _htmlfile.Replace("%20", " ")

        ' The file name is cut with its leading backslash kept, as in RealFile, so the destination
        ' joins up as images\name. HotSpotPublish calls this inside a Try.
        _name = _htmlfile.Remove(0, _htmlfile.LastIndexOf("\"))

        If IO.File.Exists(_htmlfile) Then
            Addimage(_htmlfile, shop_web_path & "images" & _name)
        End If

        Return _htmlfile
    End Function

    ''' <summary>
    ''' Queues a copy keyed by source path, so the first destination recorded for a source wins and
    ''' later repeats add nothing. The destination's bare file name is registered for the sitemap at
    ''' the same time.
    ''' </summary>
    Friend Sub Addimage(ByVal _htmlfile As String, ByVal path As String)
        If Not Imagelist.Contains(_htmlfile) Then
            Imagelist.Add(_htmlfile, path)

            AddtoImageUrl(path.Remove(0, path.LastIndexOf("\") + 1))
        End If
    End Sub


    ''' <summary>
    ''' Must run after all pages have been generated, because pages fill Imagelist as they are
    ''' built. Existing files at each destination are overwritten, and a failed copy raises an
    ''' exception that ends the loop.
    ''' </summary>
    Friend Sub DumpImages()
        For Each entry As DictionaryEntry In Imagelist
            IO.File.Copy(entry.Key, entry.Value, True)
        Next
    End Sub

    ''' <summary>
    ''' Builds a comma list of published names for meta text. Ids pr1 and pr2, mapped to Red Mug and
    ''' Blue Mug, give Red_Mug, Blue_Mug, with a trailing comma and space. Ids absent from
    ''' RenameList add an empty name followed by the comma.
    ''' </summary>
    Friend Function CSVArray(ByVal myarray As ArrayList)
        CSVArray = ""
        For Each item As String In myarray
            CSVArray += GetRealProductName(item) + ", "
        Next
    End Function

    ''' <summary>
    ''' Writes one category page: the shared header with this category's meta data, then
    ''' category.inc or the category's own template with subcategory links, descriptions, hotspots,
    ''' user fields and one listing block per product, then the footer. Thumbnail sizes in the
    ''' listing appear only when the product pages have already been generated.
    ''' </summary>
    Friend Sub GenerateCategoryFile(ByVal _sd As ShopData, ByVal _catNode As TreeNode)

        categoryData = New CategoryData(_catNode.Tag.ToString)
        ' An inactive category produces no page at all.
        If Not categoryData.GetActive Then
            Return
        End If
        ' The page is named from RenameList: with ca5.htm mapped to Blue Mugs, the file is
        ' shop_web_path\Blue_Mugs.htm. CreateText overwrites any existing file of that name.
        Dim htmlfile As String = GetRealPath(shop_web_path & categoryData.GetFileName(False).Replace(".xml", ".htm"))
        GoApplication.LastPublishedCategory = htmlfile
        Dim myWriter As IO.StreamWriter = IO.File.CreateText(htmlfile)

        Dim htmlContents As String = String.Copy(masterHeader)
        'update items on template	
        Dim catMetaTitle As String = ""
        Dim catMetaDesc As String = ""
        Dim catMetaKeys As String = ""

        ' The category name always leads, followed by its own meta title or, when that is empty,
        ' the shop meta title. Blue Mugs with an empty title in a shop titled Gifts gives Blue
        ' Mugs Gifts. IIf evaluates both branches, so CSVArray on the next line runs even when a
        ' description exists.
        catMetaTitle = categoryData.GetName & " " & IIf(categoryData.GetMetaTitle = "", shopData.GetMetaTitle, categoryData.GetMetaTitle)
        catMetaDesc = categoryData.GetName & " " & IIf(categoryData.GetMetadescription = "", CSVArray(categoryData.GetProducts), categoryData.GetMetadescription)
        catMetaKeys = categoryData.GetKeywords

        UpdateString("#SF3.NAME#", ValidateString(categoryData.GetName), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.METATITLE#", ValidateString(catMetaTitle), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.KEYWORDS#", ValidateString(catMetaKeys), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DESCRIPTION#", ValidateString(catMetaDesc), htmlContents, "templateHeader.dat")
        ' The header part is filled and written to disk before the body template is even read. The
        ' footer is written last through WriteFooter.
        UpdateString("#SF3.SHOPHEADER#", HotSpotPublish(_sd.GetHeader), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.THEMEHEADER#", themeHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.LEFTHANDLINK#", leftHandLinks, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DATAFILE#", categoryData.GetID, htmlContents, "templateHeader.dat")
        'PelraDexLink
        PelraDexLink(htmlContents)

        'dump to disk for use later 
        myWriter.WriteLine(htmlContents)

        Dim myReader As IO.StreamReader
        Dim catContents As String
        ' AltIncFile names another file in the theme folder to use instead of category.inc. That
        ' file must hold the same markers, including the product-list pair that is cut apart
        ' further down.
        If categoryData.AltIncFile = "" Then
            myReader = New IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\category.inc")
        Else
            myReader = New IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\" & categoryData.AltIncFile)
        End If
        catContents = myReader.ReadToEnd
        myReader.Close()

        Dim childLinks As String = ""
        Dim subCatContent As String = ""

        ' subcat.inc is optional. Without it, each subcategory becomes a plain link showing its
        ' name.
        If IO.File.Exists(Application.StartupPath & "\themes\" & _sd.GetTheme & "\subcat.inc") Then
            Dim mreader As New IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\subcat.inc")
            subCatContent = mreader.ReadToEnd
            mreader.Close()
        Else
            subCatContent = "<a href=""#SF3.SUBCATLINK#"">#SF3.SUBCATNAME#</a>"
        End If

        Dim subcatcontent1 As String = ""
        Dim SubCatCount As Integer = 0
        ' Child nodes whose data file name starts with ca are subcategories. Those starting with
        ' pr are products and are handled in the second loop. Any other children are skipped by
        ' both loops.
        For Each nodex As TreeNode In _catNode.Nodes 'can Iterate throught these nodes to just grab subcategory , may as well do it quick and not use XML - NOT
            Dim _Path As String = nodex.Tag.ToString
            _Path = _Path.Remove(0, _Path.LastIndexOf("\") + 1)
            If _Path.StartsWith("ca") Then
                SubCatCount += 1
                subcatcontent1 = String.Copy(subCatContent)
                ' The link target is the subcategory's display-name page from RenameList, so
                ' Add_Rename_List_CategoryFileName must already have run for that subcategory.
                _Path = GetRealName(_Path)
                _Path = _Path.Replace(".xml", ".htm")
                Dim w_catData As New CategoryData(nodex.Tag.ToString)
                UpdateString("#SF3.SUBCATLINK#", _Path, subcatcontent1, "subcat.inc")
                UpdateString("#SF3.SUBCATNAME#", ValidateString(nodex.Text), subcatcontent1, "subcat.inc")

                'add subcategory noew
                If Not w_catData Is Nothing Then
                    Dim _img As String = ""

                    _img = w_catData.Image

                    ' The image's file name is registered for the sitemap, and the file is copied
                    ' into the images folder under the shop's GetWebPath. A failed copy is
                    ' ignored, and the page still names the image.
                    If _img = "" Then
                        _img = ""

                    Else
                        _img = _img.Remove(0, _img.LastIndexOf("\") + 1)
                        AddtoImageUrl("images/" & _img)
                        Try
                            IO.File.Copy(w_catData.Image, shopData.GetWebPath & "\images\" & _img, True)
                        Catch ex As Exception

                        End Try
                    End If

                    ' Width and height come from the source image; if it cannot be opened, both
                    ' tokens become 0. The image is disposed straight after reading, so
                    ' Image.FromFile does not keep the file locked.
                    If w_catData.Image <> "" Then

                        Dim catImage As Drawing.Image
                        Try
                            catImage = Drawing.Image.FromFile(w_catData.Image)
                            UpdateString("#SF3.SUBCATWIDTH#", catImage.Width.ToString, subcatcontent1, "subcat.inc")
                            UpdateString("#SF3.SUBCATHEIGHT#", catImage.Height.ToString, subcatcontent1, "subcat.inc")
                            catImage.Dispose()
                        Catch ex As Exception

                            UpdateString("#SF3.SUBCATWIDTH#", "0", subcatcontent1, "subcat.inc")
                            UpdateString("#SF3.SUBCATHEIGHT#", "0", subcatcontent1, "subcat.inc")
                        End Try
                        catImage = Nothing

                    End If
                    UpdateString("#SF3.SUBCATIMAGE#", _img, subcatcontent1, "subcat.inc")
                    UpdateString("#SF3.SUBCATALTIMAGETEXT#", w_catData.AltImageText, subcatcontent1, "subcat.inc")

                    UpdateString("#SF3.SUBCATDESCRIPTION#", ValidateString(w_catData.GetDescription), subcatcontent1, "subcat.inc")
                End If

                ' Filled copies are appended to childLinks in tree order.
                childLinks += subcatcontent1
                w_catData = Nothing
            End If

        Next
        ' update subcat bits then paste

        If SubCatCount = 0 Then
            Try
                Dim beforeBlock As String = catContents.Substring(0, catContents.IndexOf("#SF3.SUBCATSTART#"))

                Dim afterBlock As String = catContents.Substring(catContents.IndexOf("#SF3.SUBCATEND#"))
                catContents = beforeBlock + afterBlock
            Catch ex As Exception

            End Try
        Else
            ' With subcategories, only the two tokens vanish and the section between them stays.
            UpdateString("#SF3.SUBCATSTART#", "", catContents, "category.inc")
        End If
        UpdateString("#SF3.SUBCATEND#", "", catContents, "category.inc")

        'Replace strings

        'chukc off extra "-" if needed
        If childLinks.EndsWith(" -") Then
            childLinks = childLinks.Substring(0, childLinks.Length - 2)
        End If

        UpdateString("#SF3.TITLE#", ValidateString(_catNode.Text), catContents, "category.inc")
        UpdateString("#SF3.CHILDLINKS#", childLinks, catContents, "category.inc")

        ' The category description is inserted without ValidateString, so any HTML in it reaches
        ' the page as markup, unlike the intro text and the user strings.
        UpdateString("#SF3.CATEGORYDESCRIPTION#", categoryData.GetDescription, catContents, "category.inc")


        UpdateString("#SF3.HOTSPOT1#", HotSpotPublish(categoryData.GetHotspot1), catContents, "category.inc")

        UpdateString("#SF3.INTROTEXT#", ValidateString(categoryData.IntroText), catContents, "category.inc")
        UpdateString("#SF3.HOTSPOT2#", HotSpotPublish(categoryData.GetHotspot2), catContents, "category.inc")
        UpdateString("#SF3.BREADCRUMB#", BreadCrumb(_catNode), catContents, "category.inc")


        'add extra values
        UpdateString("#SF3.USERSTRING1#", ValidateString(categoryData.UserString1), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING2#", ValidateString(categoryData.UserString2), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING3#", ValidateString(categoryData.UserString3), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING4#", ValidateString(categoryData.UserString4), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING5#", ValidateString(categoryData.UserString5), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING6#", ValidateString(categoryData.UserString6), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING7#", ValidateString(categoryData.UserString7), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING8#", ValidateString(categoryData.UserString8), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING9#", ValidateString(categoryData.UserString9), catContents, "category.inc")
        UpdateString("#SF3.USERSTRING10#", ValidateString(categoryData.UserString10), catContents, "category.inc")

        ' User numbers are written with ToString. Each of the ten user flags is offered in three
        ' spellings: Yes/No, 1/0 and true/false. The 1/0 tokens put 10 before the flag number, so
        ' flag 3 is #SF3.USERFLAG103# and flag 10 is #SF3.USERFLAG1010#.
        UpdateString("#SF3.USERNUMBER1#", categoryData.UserNumber1.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER2#", categoryData.UserNumber2.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER3#", categoryData.UserNumber3.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER4#", categoryData.UserNumber4.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER5#", categoryData.UserNumber5.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER6#", categoryData.UserNumber6.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER7#", categoryData.UserNumber7.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER8#", categoryData.UserNumber8.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER9#", categoryData.UserNumber9.ToString, catContents, "category.inc")
        UpdateString("#SF3.USERNUMBER10#", categoryData.UserNumber10.ToString, catContents, "category.inc")

        UpdateString("#SF3.USERFLAGYES1#", YesNo(categoryData.UserFlag1), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES2#", YesNo(categoryData.UserFlag2), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES3#", YesNo(categoryData.UserFlag3), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES4#", YesNo(categoryData.UserFlag4), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES5#", YesNo(categoryData.UserFlag5), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES6#", YesNo(categoryData.UserFlag6), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES7#", YesNo(categoryData.UserFlag7), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES8#", YesNo(categoryData.UserFlag8), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES9#", YesNo(categoryData.UserFlag9), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGYES10#", YesNo(categoryData.UserFlag10), catContents, "category.inc")

        UpdateString("#SF3.USERFLAG101#", OneorZero(categoryData.UserFlag1), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG102#", OneorZero(categoryData.UserFlag2), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG103#", OneorZero(categoryData.UserFlag3), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG104#", OneorZero(categoryData.UserFlag4), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG105#", OneorZero(categoryData.UserFlag5), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG106#", OneorZero(categoryData.UserFlag6), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG107#", OneorZero(categoryData.UserFlag7), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG108#", OneorZero(categoryData.UserFlag8), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG109#", OneorZero(categoryData.UserFlag9), catContents, "category.inc")
        UpdateString("#SF3.USERFLAG1010#", OneorZero(categoryData.UserFlag10), catContents, "category.inc")

        UpdateString("#SF3.USERFLAGTF1#", TrueOrFalse(categoryData.UserFlag1), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF2#", TrueOrFalse(categoryData.UserFlag2), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF3#", TrueOrFalse(categoryData.UserFlag3), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF4#", TrueOrFalse(categoryData.UserFlag4), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF5#", TrueOrFalse(categoryData.UserFlag5), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF6#", TrueOrFalse(categoryData.UserFlag6), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF7#", TrueOrFalse(categoryData.UserFlag7), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF8#", TrueOrFalse(categoryData.UserFlag8), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF9#", TrueOrFalse(categoryData.UserFlag9), catContents, "category.inc")
        UpdateString("#SF3.USERFLAGTF10#", TrueOrFalse(categoryData.UserFlag10), catContents, "category.inc")

        'Do Product listing

        'substring range of product Listing Tags
        Dim start As Integer = catContents.IndexOf("#SF3.PRODUCTLISTSTART#") + 22
        Dim listLength As Integer = catContents.IndexOf("#SF3.PRODUCTLISTEND#") - (catContents.IndexOf("#SF3.PRODUCTLISTSTART#") + 22)
        Dim productListContent As String = catContents.Substring(start, listLength)
        Dim startingHTML As String = catContents.Substring(0, catContents.IndexOf("#SF3.PRODUCTLISTSTART#"))
        Dim endingHTML As String = catContents.Remove(0, catContents.IndexOf("#SF3.PRODUCTLISTEND#") + 20)
        Dim content As String = ""

        Dim altCatTemplate As String = ""
        Dim altClass As String = ""
        'add products to Category Sections
        For Each nodex As TreeNode In _catNode.Nodes
            'rename the file
            Dim _Path As String = nodex.Tag.ToString
            _Path = _Path.Remove(0, _Path.LastIndexOf("\") + 1)

            If _Path.StartsWith("pr") Then
                productData = New ProductData(nodex.Tag.ToString, shopData)
                altCatTemplate = productData.AltIncCATFile

                ' Excluded products are left out of the listing entirely.
                If productData.GetExclude = True Then                 'bin off if excluded
                    Continue For
                End If
                ' Listing template choice: a product's own AltIncCATFile wins and is used whole;
                ' otherwise the product-list block is used. Out-of-stock products switch to a file
                ' named no plus the template name, noprodcat.inc in the default case. A theme
                ' using an alternative gift.inc must therefore also contain nogift.inc.
                If altCatTemplate = "" Then

                    If categoryData.AltIncFile = "" Then
                        If productData.GetOutOfStock = True Then
                            Dim reader As New System.IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\noprodcat.inc")
                            content = reader.ReadToEnd
                            reader.Close()
                        Else
                            content = productListContent.Clone
                        End If

                    Else
                        If productData.GetOutOfStock = True Then
                            Dim reader As New System.IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\no" & categoryData.AltIncFile)
                            content = reader.ReadToEnd
                            reader.Close()
                        Else
                            content = productListContent.Clone
                        End If


                    End If

                Else
                    If productData.GetOutOfStock = True Then
                        Dim reader As New System.IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\no" & altCatTemplate)
                        content = reader.ReadToEnd
                        reader.Close()
                    Else
                        Dim reader As New System.IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\" & altCatTemplate)
                        content = reader.ReadToEnd
                        reader.Close()
                    End If

                End If

                'update alt class
                If productData.AltIncCATClass <> "" Then
                    UpdateString("#SF3.ALTCLASS#", productData.AltIncCATClass, content, "Category.inc - Product Setion")
                Else
                    UpdateString("#SF3.ALTCLASS#", "product-list", content, "Category.inc - Product Setion") 'default Class Name
                End If

                ' The link and the product code both come from the display name. The file token
                ' keeps .htm and the product code drops it, so Red Mug gives Red_Mug.htm and
                ' Red_Mug.
                UpdateString("#SF3.HTMLFILE#", GetRealName(productData.GetFileName(False).Replace(".xml", ".htm")), content, "Category.inc - Product Setion")
                UpdateString("#SF3.PRODUCTNAME#", ValidateString(productData.GetName), content, "Category.inc - Product Setion")
                ' #SF3.PRODUCTPRICE# and #SF3.DISPPRICE# differ only by the True passed to
                ' Decimalise2Places. Gross and nett prices use the plain form.
                UpdateString("#SF3.PRODUCTPRICE#", ShopHelper.Decimalise2Places(productData.GetPrice.ToString, True), content, "Category.inc - Product Setion")
                UpdateString("#SF3.DISPPRICE#", ShopHelper.Decimalise2Places(productData.GetPrice.ToString), content, "Category.inc - Product Setion")

                UpdateString("#SF3.PRODUCTPRICEGROSS#", "" & ShopHelper.Decimalise2Places("" & productData.GetGrossPrice.ToString), content, "Category.inc - Product Setion")
                UpdateString("#SF3.PRODUCTPRICENETT#", "" & ShopHelper.Decimalise2Places("" & productData.GetNettPrice.ToString), content, "Category.inc - Product Setion")
                'apply out of stock flag
                If productData.GetOutOfStock = True Then
                    UpdateString("#SF3.OUTOFSTOCK#", productData.GetOutOfStockCaption, content, "Category.inc - Product Setion")
                End If

                UpdateString("#SF3.PRODUCTCODE#", GetRealName(productData.GetFileName(False)).Replace(".htm", ""), content, "Category.inc - Product Setion")
                UpdateString("#SF3.PRODUCTQUANTITY#", productData.GetDefaultQauntity.ToString, content, "Category.inc - Product Setion")
                UpdateString("#SF3.PRODUCTSHIPPING#", productData.GetShippingPerWeight, content, "Category.inc - Product Setion")

                UpdateString("#SF3.CURRENCY#", currencyCode, content, "Category.inc - Product Setion")
                UpdateString("#SF3.PRODUCTTAX#", productData.GetPublisherTax.ToString, content, "Category.inc - Product Setion")
                UpdateString("#SF3.PRODUCTTAXRATE#", productData.GetPublisherTaxRate.ToString, content, "Category.inc - Product Setion")

                UpdateString("#SF3.PRODUCTDESCRIPTION#", ValidateString(productData.GetShortDescription), content, "Category.inc - Product Setion")
                UpdateString("#SF3.PRODUCTSUMMARY#", ValidateString(productData.GetDescription), content, "Category.inc - Product Setion")
                UpdateString("#SF3.PRODID#", productData.GetShopkeeperID, content, "Category.inc - Product Setion")

                ' Image name for the listing. An empty value or a missing file gives noimage.jpg.
                ' A .gif or .png name switches to .jpg, because GenerateProductFile saves
                ' thumbnails as JPEG under that name, so cup.png is listed as cup.jpg.
                Dim _testFile As String = productData.GetImage
                If _testFile.Equals("") Then
                    UpdateString("#SF3.PRODUCTIMAGE#", "noimage.jpg", content, "Category.inc - Product Setion")

                Else
                    If Not IO.File.Exists(_testFile) Then
                        _testFile = "\noimage.jpg"
                    End If
                    _testFile = IO.Path.GetFileName(_testFile)

                    If ((_testFile.EndsWith(".gif")) OrElse (_testFile.EndsWith(".png"))) Then
                        _testFile = _testFile.Substring(0, _testFile.Length - 3)
                        _testFile += "jpg"
                    End If

                    UpdateString("#SF3.PRODUCTIMAGE#", _testFile, content, "Category.inc - Product Setion")
                End If

                ' Thumbnail sizes come from images\thumb plus that name in the web folder, the
                ' file that GenerateProductFile copies there. If the product pages have not been
                ' generated yet, or the thumbnail is missing, the size tokens are left unfilled.
                Dim _thumb As String
                _thumb = shop_web_path & "images\thumb" & _testFile
                'update thumbnail image
                If IO.File.Exists(_thumb) Then
                    Dim catImage As Drawing.Image
                    catImage = Drawing.Image.FromFile(_thumb.Replace("\"c, IO.Path.DirectorySeparatorChar))
                    UpdateString("#SF3.THUMBWIDTH#", catImage.Width.ToString, content, "Category.inc - Product Setion")
                    UpdateString("#SF3.THUMBHEIGHT#", catImage.Height.ToString, content, "Category.inc - Product Setion")
                    catImage.Dispose()
                    catImage = Nothing
                End If

                'update options
                UpdateString("#SF3.OPTION1#", GetOption(1), content, "Category.inc - Product Setion")
                UpdateString("#SF3.OPTION2#", GetOption(2), content, "Category.inc - Product Setion")
                UpdateString("#SF3.OPTION3#", GetOption(3), content, "Category.inc - Product Setion")
                UpdateString("#SF3.OPTION4#", GetOption(4), content, "Category.inc - Product Setion")

                'add to masterListing range
                startingHTML += content

            End If

        Next

        ' A category with no listed products still gets the text around the product block, with
        ' the block itself gone.
        Dim outputHTML As String = startingHTML + endingHTML
        'Add Sf4 URL 
        PelraDexLink(outputHTML)

        ' Complete File CLear off writer
        myWriter.WriteLine(outputHTML)
        WriteFooter(_sd, myWriter)
        myWriter.Close()

    End Sub

    ''' <summary>
    ''' The key joins token and file name, so each token is recorded once per file.
    ''' </summary>
    Private Sub AddThemeError(ByVal item As String, ByVal filename As String)
        If Not ThemeError.Contains(item & " - " & filename) Then
            ThemeError.Add(item & " - " & filename, filename)
        End If
    End Sub

    Private Sub DumpThemeError()
        For Each entry As DictionaryEntry In ThemeError

        Next
    End Sub

    Friend Function GetThemeError()
        Return ThemeError
    End Function

    ''' <summary>
    ''' All page filling goes through here. Every occurrence of item is replaced, and the new text
    ''' first passes through AmpString. When item does not occur, code is left as it was and newval
    ''' is never passed to AmpString.
    ''' </summary>
    Private Sub UpdateString(ByVal item As String, ByVal newval As String, ByRef code As String, ByVal filename As String)
        If code.LastIndexOf(item) <> -1 Then
            code = code.Replace(item, AmpString(newval))
        End If
    End Sub

    ' Create a seperate file for each product in the shop
    Friend Sub GenerateProductFile(ByVal _shopWebPath As String, ByVal _sd As ShopData, ByVal _prodNode As TreeNode)
        productData = New ProductData("" + _prodNode.Tag, shopData)
        Dim _imagefile As String = productData.GetImage
        productData.Save()

        ' The page path comes from the display name. If the file cannot be created, the method
        ' ends quietly with no page written and no images copied.
        Dim htmlFile As String = GetRealPath(_shopWebPath & "\" & productData.GetFileName(False).Replace(".xml", ".htm"))
        GoApplication.LastPublishedProduct = htmlFile
        Dim myWriter As IO.StreamWriter
        Try

            myWriter = IO.File.CreateText(htmlFile)

        Catch ex As Exception
            Return
        End Try

        Dim htmlContents As String = String.Copy(masterHeader)

        'update items on template	
        Dim parts_meta_desc As String = ""
        Dim parts_meta_title As String = ""
        Dim parts_meta_keys As String = ""

        Try
            ' Meta description: the name, the formatted price, then the product's meta description
            ' or, if that is empty, its short description. Any failure here leaves the description
            ' empty rather than stopping the page.
            parts_meta_desc = productData.GetName & " " & ShopHelper.Decimalise2Places("" & productData.GetPrice.ToString) & " " & IIf(productData.GetMetadescription = "", productData.GetShortDescription, productData.GetMetadescription)
        Catch ex As Exception

        End Try

        ' Unlike categories, the fallback meta title here is the shop name rather than the shop
        ' meta title.
        parts_meta_title = productData.GetName & " " & IIf(productData.GetMetatitle = "", shopData.GetName, productData.GetMetatitle)
        parts_meta_keys = productData.GetKeywords

        UpdateString("#SF3.NAME#", ValidateString(productData.GetName), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.METATITLE#", ValidateString(parts_meta_title), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.KEYWORDS#", ValidateString(parts_meta_keys), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DESCRIPTION#", ValidateString(parts_meta_desc), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.SHOPHEADER#", HotSpotPublish(_sd.GetHeader), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.THEMEHEADER#", themeHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.LEFTHANDLINK#", leftHandLinks, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DATAFILE#", productData.GetID, htmlContents, "templateHeader.dat")

        'Add Sf4 URL 
        PelraDexLink(htmlContents)


        ' Complete File CLear off writer
        myWriter.WriteLine(htmlContents)

        Dim pathToReadFrom As String = ""
        Dim catContents As String
        ' Template choice: excluded products use exproduct.inc. Other products use product.inc or
        ' the product's AltIncFile, with no put in front when the product is out of stock, so an
        ' alternative gift.inc becomes nogift.inc.
        If productData.GetExclude() = False Then
            If productData.AltIncFile = "" Then
                If productData.GetOutOfStock = True Then
                    pathToReadFrom = "noproduct.inc"
                Else
                    pathToReadFrom = "product.inc"
                End If

            Else
                If productData.GetOutOfStock = True Then
                    pathToReadFrom = "no" & productData.AltIncFile
                Else
                    pathToReadFrom = productData.AltIncFile
                End If


            End If
        Else
            pathToReadFrom = "exproduct.inc"

        End If
        Dim myReader As New IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\" & pathToReadFrom)
        catContents = myReader.ReadToEnd
        myReader.Close()
        'Default Width
        Dim _imageHeight As Integer = 0
        Dim _imageWidth As Integer = 0
        Dim _partsImageFile As String = ""
        'Get images height and with
        Dim _imagePath As String = ""
        If Not productData.GetImage.Equals("") Then
            _imagePath = productData.GetImage
        Else
            _imagePath = GoApplication.StartupPath & "\themes\" & GoApplication.ShopData.GetTheme & "\images\noimage.jpg"
        End If

        If Not _imagePath.Equals("") Then
            ' The lookup restarts from the product's image value and tries three places in order:
            ' that value as a path, that value joined to the default image folder, and finally the
            ' theme's images\noimage.jpg.
            _imagePath = productData.GetImage
            'If it does not exist , look in default directory for image before seting noimage as the default
            If IO.File.Exists(_imagePath) = False And IO.File.Exists(shopData.GetDefaultImagePath() & "\" & (_imagePath)) = True Then
                _imagePath = shopData.GetDefaultImagePath() & "\" & (_imagePath)
            End If
            If IO.File.Exists(_imagePath) = False Then
                _imagePath = GoApplication.StartupPath & "\themes\" & GoApplication.ShopData.GetTheme & "\images\noimage.jpg"
            End If


            If IO.File.Exists(_imagePath) Then
                Dim catImage As Drawing.Image
                catImage = Drawing.Image.FromFile(_imagePath.Replace("\"c, IO.Path.DirectorySeparatorChar))
                _imageHeight = catImage.Height
                _imageWidth = catImage.Width
                catImage.Dispose()
                catImage = Nothing
                _partsImageFile = _imagePath

                ' The main image is copied under its original file name into the web images
                ' folder.
                _partsImageFile = IO.Path.GetFileName(_partsImageFile)

                'Copy main image
                Dim _fromFile As String = _imagePath
                Dim _tofile As String = _shopWebPath & "\images\" & _partsImageFile
                IO.File.Copy(_imagePath, _shopWebPath & "\images\" & _partsImageFile, True)
                Dim _thumbfromFile As String = _imagePath
                Dim _thumbFile As String = IO.Path.GetFileName(_thumbfromFile)

                'Create thumbs Image Here*********************************************
                Dim thumbpath As String
                ' The temporary thumbnail sits beside the source as thumb plus its name, with .gif
                ' or .png turned into .jpg because it is always saved as JPEG. C:\Pics\cup.png
                ' gives C:\Pics\thumbcup.jpg and a _thumbFile of cup.jpg.
                thumbpath = _thumbfromFile.Substring(0, _thumbfromFile.Length - _thumbFile.Length) & "thumb"
                thumbpath += _thumbFile
                If thumbpath.EndsWith(".gif") OrElse thumbpath.EndsWith(".png") Then
                    'replace .gif for .jpg
                    thumbpath = thumbpath.Substring(0, thumbpath.Length - 3)
                    thumbpath += "jpg"
                End If

                If _thumbFile.EndsWith(".gif") OrElse _thumbFile.EndsWith(".png") Then
                    'replace .gif for .jpg
                    _thumbFile = _thumbFile.Substring(0, _thumbFile.Length - 3)
                    _thumbFile += "jpg"
                End If

                Dim img As Drawing.Image
                img = Drawing.Image.FromFile(_thumbfromFile.Replace("\"c, IO.Path.DirectorySeparatorChar))

                Dim Aspect_thumbx As Single = 0.0
                Dim Aspect_thumby As Single = 0.0
                Dim Actual_thumbx As Integer = 0
                Dim Actual_thumby As Integer = 0

                ' Size rules: ForceThumb always uses the shop's settings; otherwise the product's
                ' own values apply unless both of them are zero.
                Dim _globalThumbs As Boolean = False

                'Test Thumbs

                If Not _sd.CurrentShopOptions.ForceThumb Then
                    If productData.GetThumbX() = 0 And productData.GetThumbY() = 0 Then
                        _globalThumbs = True
                        'Use Global
                    End If
                Else
                    _globalThumbs = True
                End If

                ' Aspect X fixes the width and scales the height; any other value fixes the height
                ' and scales the width. An 800 by 600 image with width 200 gives a height of 600 /
                ' (800 / 200) = 150.
                If _globalThumbs Then
                    If _sd.GetThumbAspect.Equals("X") Then
                        Aspect_thumbx = _sd.GetThumbx
                        Aspect_thumby = _imageHeight / (_imageWidth / Aspect_thumbx)
                    Else
                        Aspect_thumby = _sd.GetThumby
                        Aspect_thumbx = _imageWidth / (_imageHeight / Aspect_thumby)

                    End If
                Else
                    If productData.GetThumbAspect.Equals("X") Then
                        Aspect_thumbx = productData.GetThumbX
                        Aspect_thumby = _imageHeight / (_imageWidth / Aspect_thumbx)
                    Else
                        Aspect_thumby = productData.GetThumbY
                        Aspect_thumbx = _imageWidth / (_imageHeight / Aspect_thumby)

                    End If

                End If

                ' CType rounds to the nearest whole pixel, so 133.33 becomes 133.
                Actual_thumbx = CType(Aspect_thumbx, Integer)
                Actual_thumby = CType(Aspect_thumby, Integer)

                ' The source image object stays open until after the thumbnail is written, and is
                ' disposed straight after.
                ExportThumbNailImage(img, thumbpath, Actual_thumbx, Actual_thumby)


                img.Dispose()
                img = Nothing

                'Backup code to get downloaded files to work properly
                If IO.File.Exists(thumbpath) Then
                    IO.File.Copy(thumbpath, _shopWebPath & "\images\thumb" & _thumbFile, True)
                    ' register image tu url list
                    AddtoImageUrl("thumb" & _thumbFile, productData.GetFileName(False))
                    ShopHelper.LogEntry("Copying thumb image thumb" & _thumbfromFile.Remove(0, _thumbfromFile.LastIndexOf("\") + 1))
                    IO.File.Delete(thumbpath)
                End If

                ShopHelper.LogEntry("Copying image " & _thumbfromFile.Remove(0, _thumbfromFile.LastIndexOf("\") + 1))
                ' The source image is copied again under _thumbFile, so a .png or .gif also exists
                ' under the .jpg name that category listings and related products use.
                IO.File.Copy(_thumbfromFile, _shopWebPath & "\images\" & _thumbFile, True)

                'End of New code

            Else
                ' Reached only when the theme has no noimage.jpg either: the page names
                ' noimage.jpg with width and height 0, and no file is copied.
                _partsImageFile = "noimage.jpg"
            End If
        Else
            _partsImageFile = "noimage.jpg"
        End If
        'add image to imagelist
        AddtoImageUrl("images\" & _partsImageFile)

        Dim filename As String = productData.GetFileName(False)
        filename = filename.Replace(".xml", "")

        UpdateString("#SF3.TITLE#", ValidateString(productData.GetName), catContents, "Product.inc")

        ' Descriptions become one paragraph per line through pWrap, which also runs ValidateString
        ' on each line.
        UpdateString("#SF3.DESCRIPTION#", pWrap(productData.GetShortDescription), catContents, "Product.inc")

        UpdateString("#SF3.SUMMARY#", pWrap(productData.GetDescription), catContents, "Product.inc")
        'Breadcrumb publish here
        UpdateString("#SF3.BREADCRUMB#", BreadCrumb(_prodNode), catContents, "Product.inc")
        Dim parts_half_final As String

        parts_half_final = ShopHelper.Decimalise2Places("" & productData.GetPrice.ToString)

        ' Optional second picture. Without one, the block from #SF3.PRODIMAGE2START# up to the end
        ' token is cut, or left whole if a token is missing. With one, the file is copied under
        ' its name, its size is read, and only the start token is removed. The end token goes in
        ' both cases, and the third picture follows the same steps.
        If productData.Picture2 = "" Then
            Try
                Dim beforeBlock As String = catContents.Substring(0, catContents.IndexOf("#SF3.PRODIMAGE2START#"))

                Dim afterBlock As String = catContents.Substring(catContents.IndexOf("#SF3.PRODIMAGE2END#"))
                catContents = beforeBlock + afterBlock
            Catch ex As Exception

            End Try

        Else
            Dim _2partsImageFile As String = ""

            _2partsImageFile = productData.Picture2
            If _2partsImageFile = "" Then
                _2partsImageFile = ""

            Else
                _2partsImageFile = IO.Path.GetFileName(_2partsImageFile)
                AddtoImageUrl("images/" & _2partsImageFile)
                If IO.File.Exists(productData.Picture2) = True Then
                    IO.File.Copy(productData.Picture2, _shopWebPath & "\images\" & _2partsImageFile, True)
                End If
            End If
            If productData.Picture2 <> "" Then

                Dim catImage As Drawing.Image
                Try
                    catImage = Drawing.Image.FromFile(productData.Picture2)
                    UpdateString("#SF3.IMAGEWIDTH2#", catImage.Width.ToString, catContents, "Product.inc")
                    UpdateString("#SF3.IMAGEHEIGHT2#", catImage.Height.ToString, catContents, "Product.inc")
                    catImage.Dispose()
                Catch ex As Exception
                    UpdateString("#SF3.IMAGEWIDTH2#", "0", catContents, "Product.inc")
                    UpdateString("#SF3.IMAGEHEIGHT2#", "0", catContents, "Product.inc")
                End Try
                catImage = Nothing
                UpdateString("#SF3.IMAGE2#", _2partsImageFile, catContents, "Product.inc")
                UpdateString("#SF3.ALTIMAGE2#", productData.AltPicture2, catContents, "Product.inc")

                UpdateString("#SF3.PRODIMAGE2START#", "", catContents, "Product.inc")
            End If


        End If
        UpdateString("#SF3.PRODIMAGE2END#", "", catContents, "Product.inc")

        If productData.Picture3 = "" Then
            Try
                Dim beforeBlock As String = catContents.Substring(0, catContents.IndexOf("#SF3.PRODIMAGE3START#"))

                Dim afterBlock As String = catContents.Substring(catContents.IndexOf("#SF3.PRODIMAGE3END#"))
                catContents = beforeBlock + afterBlock
            Catch ex As Exception

            End Try

        Else

            Dim _3partsImageFile As String = ""

            _3partsImageFile = productData.Picture3
            If _3partsImageFile = "" Then
                _3partsImageFile = ""

            Else
                _3partsImageFile = IO.Path.GetFileName(_3partsImageFile)
                AddtoImageUrl("images/" & _3partsImageFile)
                If IO.File.Exists(productData.Picture3) = True Then
                    IO.File.Copy(productData.Picture3, _shopWebPath & "\images\" & _3partsImageFile, True)
                End If
            End If
            If productData.Picture3 <> "" Then

                Dim catImage As Drawing.Image
                Try
                    catImage = Drawing.Image.FromFile(productData.Picture3)
                    UpdateString("#SF3.IMAGEWIDTH3#", catImage.Width.ToString, catContents, "Product.inc")
                    UpdateString("#SF3.IMAGEHEIGHT3#", catImage.Height.ToString, catContents, "Product.inc")
                    catImage.Dispose()
                Catch ex As Exception
                    UpdateString("#SF3.IMAGEWIDTH3#", "0", catContents, "Product.inc")
                    UpdateString("#SF3.IMAGEHEIGHT3#", "0", catContents, "Product.inc")
                End Try
                catImage = Nothing
                UpdateString("#SF3.IMAGE3#", _3partsImageFile, catContents, "Product.inc")

                UpdateString("#SF3.ALTIMAGE3#", productData.AltPicture3, catContents, "Product.inc")

                UpdateString("#SF3.PRODIMAGE3START#", "", catContents, "Product.inc")
            End If

        End If

        UpdateString("#SF3.PRODIMAGE3END#", "", catContents, "Product.inc")


        'add out of stock flagging
        If productData.GetOutOfStock = True Then
            UpdateString("#SF3.OUTOFSTOCK#", ValidateString(productData.GetOutOfStockCaption), catContents, "Product.inc")
        End If

        UpdateString("#SF3.PRICE#", ShopHelper.Decimalise2Places("" & productData.GetPrice.ToString, True), catContents, "Product.inc")
        UpdateString("#SF3.DISPPRICE#", ShopHelper.Decimalise2Places("" & productData.GetPrice.ToString), catContents, "Product.inc")

        UpdateString("#SF3.PRICEGROSS#", "" & ShopHelper.Decimalise2Places("" & productData.GetGrossPrice.ToString), catContents, "Product.inc")
        UpdateString("#SF3.PRICENETT#", "" & ShopHelper.Decimalise2Places("" & productData.GetNettPrice.ToString), catContents, "Product.inc")

        ' The main image tokens use the name and size found above. The size is that of the image
        ' actually used, which may be noimage.jpg.
        UpdateString("#SF3.IMAGE#", _partsImageFile, catContents, "Product.inc")
        UpdateString("#SF3.IMAGEWIDTH#", "" & _imageWidth.ToString, catContents, "Product.inc")
        UpdateString("#SF3.IMAGEHEIGHT#", "" & _imageHeight.ToString, catContents, "Product.inc")
        UpdateString("#SF3.IMAGEALT#", productData.GetImageAltText, catContents, "Product.inc")
        ' Hotspot HTML has its local images rewritten and queued for DumpImages.
        UpdateString("#SF3.HOTSPOT1#", HotSpotPublish(productData.GetHotspot1), catContents, "Product.inc")
        UpdateString("#SF3.HOTSPOT2#", HotSpotPublish(productData.GetHotspot2), catContents, "Product.inc")
        UpdateString("#SF3.HOTSPOT3#", HotSpotPublish(productData.GetHotspot3), catContents, "Product.inc")

        UpdateString("#SF3.CURRENCYCODE#", currencyCode, catContents, "Product.inc")
        UpdateString("#SF3.PRODUCTTAX#", productData.GetPublisherTax.ToString, catContents, "ProductInc")
        UpdateString("#SF3.PRODUCTTAXRATE#", productData.GetPublisherTaxRate.ToString, catContents, "ProductInc")

        UpdateString("#SF3.PRODID#", productData.GetShopkeeperID, catContents, "ProductInc")

        UpdateString("#SF3.QUANTITY#", "" & productData.GetDefaultQauntity.ToString, catContents, "Product.inc")
        ' The product code is the display name without .htm, as in category listings.
        UpdateString("#SF3.PRODCODE#", GetRealName(productData.GetFileName(False)).Replace(".htm", ""), catContents, "Product.inc")
        UpdateString("#SF3.PRODUCTSHIPPING#", productData.GetShippingPerWeight, catContents, "Product.inc")

        UpdateString("#SF3.OPTION1#", GetOption(1), catContents, "Product.inc")
        UpdateString("#SF3.OPTION2#", GetOption(2), catContents, "Product.inc")
        UpdateString("#SF3.OPTION3#", GetOption(3), catContents, "Product.inc")
        UpdateString("#SF3.OPTION4#", GetOption(4), catContents, "Product.inc")
        'add extra values
        UpdateString("#SF3.USERSTRING1#", ValidateString(productData.UserString1), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING2#", ValidateString(productData.UserString2), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING3#", ValidateString(productData.UserString3), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING4#", ValidateString(productData.UserString4), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING5#", ValidateString(productData.UserString5), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING6#", ValidateString(productData.UserString6), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING7#", ValidateString(productData.UserString7), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING8#", ValidateString(productData.UserString8), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING9#", ValidateString(productData.UserString9), catContents, "Product.inc")
        UpdateString("#SF3.USERSTRING10#", ValidateString(productData.UserString10), catContents, "Product.inc")

        UpdateString("#SF3.USERNUMBER1#", productData.UserNumber1.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER2#", productData.UserNumber2.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER3#", productData.UserNumber3.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER4#", productData.UserNumber4.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER5#", productData.UserNumber5.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER6#", productData.UserNumber6.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER7#", productData.UserNumber7.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER8#", productData.UserNumber8.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER9#", productData.UserNumber9.ToString, catContents, "Product.inc")
        UpdateString("#SF3.USERNUMBER10#", productData.UserNumber10.ToString, catContents, "Product.inc")

        UpdateString("#SF3.USERFLAGYES1#", YesNo(productData.UserFlag1), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES2#", YesNo(productData.UserFlag2), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES3#", YesNo(productData.UserFlag3), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES4#", YesNo(productData.UserFlag4), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES5#", YesNo(productData.UserFlag5), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES6#", YesNo(productData.UserFlag6), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES7#", YesNo(productData.UserFlag7), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES8#", YesNo(productData.UserFlag8), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES9#", YesNo(productData.UserFlag9), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGYES10#", YesNo(productData.UserFlag10), catContents, "Product.inc")

        UpdateString("#SF3.USERFLAG101#", OneorZero(productData.UserFlag1), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG102#", OneorZero(productData.UserFlag2), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG103#", OneorZero(productData.UserFlag3), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG104#", OneorZero(productData.UserFlag4), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG105#", OneorZero(productData.UserFlag5), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG106#", OneorZero(productData.UserFlag6), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG107#", OneorZero(productData.UserFlag7), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG108#", OneorZero(productData.UserFlag8), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG109#", OneorZero(productData.UserFlag9), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAG1010#", OneorZero(productData.UserFlag10), catContents, "Product.inc")

        UpdateString("#SF3.USERFLAGTF1#", TrueOrFalse(productData.UserFlag1), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF2#", TrueOrFalse(productData.UserFlag2), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF3#", TrueOrFalse(productData.UserFlag3), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF4#", TrueOrFalse(productData.UserFlag4), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF5#", TrueOrFalse(productData.UserFlag5), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF6#", TrueOrFalse(productData.UserFlag6), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF7#", TrueOrFalse(productData.UserFlag7), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF8#", TrueOrFalse(productData.UserFlag8), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF9#", TrueOrFalse(productData.UserFlag9), catContents, "Product.inc")
        UpdateString("#SF3.USERFLAGTF10#", TrueOrFalse(productData.UserFlag10), catContents, "Product.inc")

        Dim reader As IO.StreamReader
        Dim relProdContent As String = ""
        Dim relProdAllContent As String = ""
        ' relprod.inc is optional. Without it, each related product becomes a plain link showing
        ' its name.
        If (IO.File.Exists(Application.StartupPath & "\themes\" & _sd.GetTheme & "\relprod.inc")) Then
            reader = New IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\relprod.inc")
            relProdContent = reader.ReadToEnd
            reader.Close()
        Else
            relProdContent = "<a href=""#SF3.HTMLFILE#"">#SF3.PRODUCTNAME#</a>"
        End If

        Dim htmlContent As String = ""

        Dim count As Integer = 0

        ' Up to six related products, each named by data file. count is passed by reference: each
        ' call adds one and takes it back for an excluded product. It ends as the number of
        ' entries actually shown, and zero removes the whole related block.
        If productData.RelatedProduct1 <> "" Then
            relProdAllContent += PublishRelatedProduct(count, productData.RelatedProduct1, relProdContent, _shopWebPath)
        End If
        If productData.RelatedProduct2 <> "" Then
            relProdAllContent += PublishRelatedProduct(count, productData.RelatedProduct2, relProdContent, _shopWebPath)
        End If
        If productData.RelatedProduct3 <> "" Then
            relProdAllContent += PublishRelatedProduct(count, productData.RelatedProduct3, relProdContent, _shopWebPath)
        End If
        If productData.RelatedProduct4 <> "" Then
            relProdAllContent += PublishRelatedProduct(count, productData.RelatedProduct4, relProdContent, _shopWebPath)
        End If
        If productData.RelatedProduct5 <> "" Then
            relProdAllContent += PublishRelatedProduct(count, productData.RelatedProduct5, relProdContent, _shopWebPath)
        End If
        If productData.RelatedProduct6 <> "" Then
            relProdAllContent += PublishRelatedProduct(count, productData.RelatedProduct6, relProdContent, _shopWebPath)
        End If
        If count = 0 Then
            Try
                Dim beforeBlock As String = catContents.Substring(0, catContents.IndexOf("#SF3.RELPRODSTART#"))

                Dim afterBlock As String = catContents.Substring(catContents.IndexOf("#SF3.RELPRODEND#"))
                catContents = beforeBlock + afterBlock
            Catch ex As Exception

            End Try
        Else
            UpdateString("#SF3.RELPRODSTART#", "", catContents, "Product.inc")
        End If

        UpdateString("#SF3.RELPRODEND#", "", catContents, "Product.inc")

        UpdateString("#SF3.RELATEDPRODUCTSLINK#", relProdAllContent, catContents, "Product.inc")
        'Add Sf4 URL 
        PelraDexLink(catContents)

        'dump to disk for use later 
        myWriter.WriteLine(catContents)

        WriteFooter(_sd, myWriter)

        myWriter.Close()

        'Open and update file

        Dim myreader1 As New IO.StreamReader(GetRealPath(_shopWebPath & "\" & productData.GetFileName(False).Replace(".xml", ".htm")))
        Dim allData As String = myreader1.ReadToEnd
        myreader1.Close()

        allData = allData.Replace("#nl#", vbNewLine)
        allData = allData.Replace("#t#", vbTab)

        ' update file and close
        myWriter = New IO.StreamWriter(GetRealPath(_shopWebPath & "\" & productData.GetFileName(False).Replace(".xml", ".htm")))
        myWriter.Write(allData)
        myWriter.Close()

        GoApplication.LastPublishedProduct = GetRealPath(_shopWebPath & "\" & productData.GetFileName(False).Replace(".xml", ".htm"))
    End Sub

    ''' <summary>
    ''' Shared by every page part this instance writes. It picks which of the twenty link texts the
    ''' next part that holds the link token receives.
    ''' </summary>
    Private _SFLinkCount As Integer = 0

    ''' <summary>
    ''' Fills the column tokens in every part it is given, then the two #SF4 link tokens. When the
    ''' token is present, the counter picks the link text (0 keeps the default) and then advances,
    ''' wrapping from 19 to 0. Parts without the token leave the counter alone, so a page's header,
    ''' body and footer may show different texts.
    ''' </summary>
    Private Sub PelraDexLink(ByRef _html As String)

        'Add Columns
        AddColumns(_html)

        Dim linkUrl As String = "http://www.storebuilder.example"
        Dim linkText As String = "Powered by Pelradex"
        If _html.Contains("#SF4.SFHREF#") Then

            Select Case _SFLinkCount
                Case 1
                    linkUrl += ""
                    linkText = "ecommerce software"

                Case 2
                    linkUrl += ""
                    linkText = "e-commerce"

                Case 3
                    linkUrl += "/website-build.htm"
                    linkText = "web site design"

                Case 4
                    linkUrl += ""
                    linkText = "e commerce system"

                Case 5
                    linkUrl += "/website-build.htm"
                    linkText = "website design"

                Case 6
                    linkUrl += ""
                    linkText = "online shop"

                Case 7
                    linkUrl += "/why-storebuilder.htm"
                    linkText = "e commerce templates"

                Case 8
                    linkUrl += ""
                    linkText = "internet shopping system"

                Case 9
                    linkUrl += "/why-storebuilder.htm"
                    linkText = "ecommerce engine"

                Case 10
                    linkUrl += ""
                    linkText = "e commerce website"

                Case 11
                    linkUrl += ""
                    linkText = "website software"

                Case 12
                    linkUrl += "/why-storebuilder.htm"
                    linkText = "ecommerce site"

                Case 13
                    linkUrl += ""
                    linkText = "free ecommerce software"

                Case 14
                    linkUrl += "/seo.htm"
                    linkText = "seo friendly websites"

                Case 15
                    linkUrl += "/seo.htm"
                    linkText = "seo friendly e commerce"

                Case 16
                    linkUrl += "/seo.htm"
                    linkText = "seo software"

                Case 17
                    linkUrl += "/download.htm"
                    linkText = "ecommerce download"

                Case 18
                    linkUrl += ""
                    linkText = "ecommerce web design"

                Case 19
                    linkUrl += "/services.htm"
                    linkText = "online marketing"

            End Select

            UpdateString("#SF4.SFHREF#", linkUrl, _html, "Linker")
            UpdateString("#SF4.SFLINK#", linkText, _html, "Linker")
            _SFLinkCount += 1
            If _SFLinkCount > 19 Then
                _SFLinkCount = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills one related-product entry. RelProdContent is ByVal, so the caller's template text is
    ''' untouched. The product is loaded from the shop data folder by file name. _count is raised
    ''' first and lowered again at the end if the product is excluded.
    ''' </summary>
    Private Function PublishRelatedProduct(ByRef _count As Integer, _
            ByVal _prodname As String, ByVal RelProdContent As String, ByVal _shopWebPath As String) As String

        Dim _tempRelatedProductA As New ProductData(shopData.GetFilePath & _prodname, shopData)
        _count += 1
        'do check if out of stock
        If _tempRelatedProductA.GetOutOfStock = True Then
            Dim relProdContentA As String = ""
            Dim relPodAllContentA As String = ""
            If (IO.File.Exists(Application.StartupPath & "\themes\" & shopData.GetTheme & "\norelprod.inc")) Then
                Dim bREADER As New IO.StreamReader(Application.StartupPath & "\themes\" & shopData.GetTheme & "\norelprod.inc")
                relProdContentA = bREADER.ReadToEnd
                bREADER.Close()
            Else
                relProdContentA = "<a href=""#SF3.HTMLFILE#"">#SF3.PRODUCTNAME#</a>"
            End If

            RelProdContent = relProdContentA
        End If

        ' If the related product's page is not in the web folder yet, its tree node is published
        ' first through Shopform, so the link and the thumbnail exist. Failures are ignored, and
        ' the entry is filled anyway.
        If Not (IO.File.Exists(GetRealPath(_shopWebPath & "\" & _tempRelatedProductA.GetFileName(False).Replace(".xml", ".htm")))) Then
            Dim _treenode As TreeNode = GoApplication.Shopform.GetTreeNodeByXML(_tempRelatedProductA.GetFileName(True))
            Try
                GoApplication.Shopform.PublishTreeNode(_treenode)
            Catch ex As Exception

            End Try

        End If

        UpdateString("#SF3.HTMLFILE#", GetRealName(_tempRelatedProductA.GetFileName(False).Replace(".xml", ".htm")), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTNAME#", _tempRelatedProductA.GetName, RelProdContent, "Related Product - Product Setion")

        UpdateString("#SF3.DISPPRICE#", ShopHelper.Decimalise2Places(_tempRelatedProductA.GetPrice.ToString), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTPRICE#", ShopHelper.Decimalise2Places(_tempRelatedProductA.GetPrice.ToString, True), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTPRICEGROSS#", "" & ShopHelper.Decimalise2Places("" & _tempRelatedProductA.GetGrossPrice.ToString), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTPRICENETT#", "" & ShopHelper.Decimalise2Places("" & _tempRelatedProductA.GetNettPrice.ToString), RelProdContent, "Related Product - Product Setion")

        'apply out of stock flag
        If _tempRelatedProductA.GetOutOfStock = True Then
            UpdateString("#SF3.OUTOFSTOCK#", _tempRelatedProductA.GetOutOfStockCaption, RelProdContent, "Related Product - Product Setion")
        End If

        UpdateString("#SF3.PRODUCTCODE#", GetRealName(_tempRelatedProductA.GetFileName(False)).Replace(".htm", ""), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTSHIPPING#", _tempRelatedProductA.GetShippingPerWeight, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTQUANTITY#", "" & _tempRelatedProductA.GetDefaultQauntity.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.CURRENCY#", currencyCode, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTTAX#", _tempRelatedProductA.GetPublisherTax.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTTAXRATE#", _tempRelatedProductA.GetPublisherTaxRate.ToString, RelProdContent, "Related Product - Product Setion")

        ' Text fields in related entries are inserted without ValidateString, unlike the product
        ' listing on category pages.
        UpdateString("#SF3.PRODUCTDESCRIPTION#", _tempRelatedProductA.GetShortDescription, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTSUMMARY#", _tempRelatedProductA.GetDescription, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODID#", _tempRelatedProductA.GetShopkeeperID, RelProdContent, "Related Product - Product Setion")

        '*****************
        Dim _testFile As String = _tempRelatedProductA.GetImage
        If _testFile.Equals("") Then
            UpdateString("#SF3.PRODUCTIMAGE#", "noimage.jpg", RelProdContent, "Related Product - Product Setion")

        Else
            If Not IO.File.Exists(_testFile) Then
                _testFile = "\noimage.jpg"
            End If
            _testFile = IO.Path.GetFileName(_testFile)

            If ((_testFile.EndsWith(".gif")) OrElse (_testFile.EndsWith(".png"))) Then
                _testFile = _testFile.Substring(0, _testFile.Length - 3)
                _testFile += "jpg"
            End If

            UpdateString("#SF3.PRODUCTIMAGE#", _testFile, RelProdContent, "Related Product - Product Setion")
        End If

        Dim _thumb As String
        _thumb = shop_web_path & "images\thumb" & _testFile

        ' The thumbnail path is written with a backslash, as the file name GenerateProductFile
        ' copies into the web images folder.
        UpdateString("#SF3.THUMBIMAGE#", "images\thumb" & _testFile, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTIMAGEALT#", _tempRelatedProductA.GetImageAltText, RelProdContent, "Related Product - Product Setion")

        'update thumbnail image
        If IO.File.Exists(_thumb) Then
            Dim catImage As Drawing.Image
            catImage = Drawing.Image.FromFile(_thumb.Replace("\"c, IO.Path.DirectorySeparatorChar))

            UpdateString("#SF3.THUMBWIDTH#", catImage.Width.ToString, RelProdContent, "Related Product - Product Setion")
            UpdateString("#SF3.THUMBHEIGHT#", catImage.Height.ToString, RelProdContent, "Related Product - Product Setion")
            catImage.Dispose()
            catImage = Nothing

        End If

        ' Options use GetOptionFromProduct because the productData field still belongs to the
        ' page's main product, not to this related one.
        UpdateString("#SF3.PRODUCTOPTION1#", GetOptionFromProduct(_tempRelatedProductA, 1), RelProdContent, "Related Product - Product Setion")

        UpdateString("#SF3.PRODUCTOPTION2#", GetOptionFromProduct(_tempRelatedProductA, 2), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.PRODUCTOPTION3#", GetOptionFromProduct(_tempRelatedProductA, 3), RelProdContent, "Related Product - Product Setion")

        UpdateString("#SF3.PRODUCTOPTION4#", GetOptionFromProduct(_tempRelatedProductA, 4), RelProdContent, "Related Product - Product Setion")

        UpdateString("#SF3.USERSTRING1#", _tempRelatedProductA.UserString1, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING2#", _tempRelatedProductA.UserString2, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING3#", _tempRelatedProductA.UserString3, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING4#", _tempRelatedProductA.UserString4, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING5#", _tempRelatedProductA.UserString5, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING6#", _tempRelatedProductA.UserString6, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING7#", _tempRelatedProductA.UserString7, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING8#", _tempRelatedProductA.UserString8, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING9#", _tempRelatedProductA.UserString9, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERSTRING10#", _tempRelatedProductA.UserString10, RelProdContent, "Related Product - Product Setion")

        UpdateString("#SF3.USERNUMBER1#", _tempRelatedProductA.UserNumber1.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER2#", _tempRelatedProductA.UserNumber2.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER3#", _tempRelatedProductA.UserNumber3.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER4#", _tempRelatedProductA.UserNumber4.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER5#", _tempRelatedProductA.UserNumber5.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER6#", _tempRelatedProductA.UserNumber6.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER7#", _tempRelatedProductA.UserNumber7.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER8#", _tempRelatedProductA.UserNumber8.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER9#", _tempRelatedProductA.UserNumber9.ToString, RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERNUMBER10#", _tempRelatedProductA.UserNumber10.ToString, RelProdContent, "Related Product - Product Setion")

        UpdateString("#SF3.USERFLAGYES1#", YesNo(_tempRelatedProductA.UserFlag1), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES2#", YesNo(_tempRelatedProductA.UserFlag2), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES3#", YesNo(_tempRelatedProductA.UserFlag3), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES4#", YesNo(_tempRelatedProductA.UserFlag4), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES5#", YesNo(_tempRelatedProductA.UserFlag5), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES6#", YesNo(_tempRelatedProductA.UserFlag6), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES7#", YesNo(_tempRelatedProductA.UserFlag7), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES8#", YesNo(_tempRelatedProductA.UserFlag8), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES9#", YesNo(_tempRelatedProductA.UserFlag9), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGYES10#", YesNo(_tempRelatedProductA.UserFlag10), RelProdContent, "Related Product - Product Setion")

        UpdateString("#SF3.USERFLAG101#", OneorZero(_tempRelatedProductA.UserFlag1), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG102#", OneorZero(_tempRelatedProductA.UserFlag2), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG103#", OneorZero(_tempRelatedProductA.UserFlag3), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG104#", OneorZero(_tempRelatedProductA.UserFlag4), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG105#", OneorZero(_tempRelatedProductA.UserFlag5), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG106#", OneorZero(_tempRelatedProductA.UserFlag6), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG107#", OneorZero(_tempRelatedProductA.UserFlag7), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG108#", OneorZero(_tempRelatedProductA.UserFlag8), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG109#", OneorZero(_tempRelatedProductA.UserFlag9), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAG1010#", OneorZero(_tempRelatedProductA.UserFlag10), RelProdContent, "Related Product - Product Setion")

        UpdateString("#SF3.USERFLAGTF1#", TrueOrFalse(_tempRelatedProductA.UserFlag1), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF2#", TrueOrFalse(_tempRelatedProductA.UserFlag2), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF3#", TrueOrFalse(_tempRelatedProductA.UserFlag3), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF4#", TrueOrFalse(_tempRelatedProductA.UserFlag4), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF5#", TrueOrFalse(_tempRelatedProductA.UserFlag5), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF6#", TrueOrFalse(_tempRelatedProductA.UserFlag6), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF7#", TrueOrFalse(_tempRelatedProductA.UserFlag7), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF8#", TrueOrFalse(_tempRelatedProductA.UserFlag8), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF9#", TrueOrFalse(_tempRelatedProductA.UserFlag9), RelProdContent, "Related Product - Product Setion")
        UpdateString("#SF3.USERFLAGTF10#", TrueOrFalse(_tempRelatedProductA.UserFlag10), RelProdContent, "Related Product - Product Setion")
        ' An excluded product is filled like any other but then blanked, and _count is lowered to
        ' undo the earlier increment.
        If _tempRelatedProductA.GetExclude = True Then
            RelProdContent = ""
            _count -= 1
        End If
        _tempRelatedProductA = Nothing
        Return RelProdContent
    End Function

    ''' <summary>
    ''' These three helpers give templates the same flag as Yes/No, 1/0 or true/false text.
    ''' </summary>
    Private Function YesNo(ByVal _boolean As Boolean) As String
        If _boolean = True Then
            Return "Yes"
        Else
            Return "No"
        End If
    End Function

    Private Function OneorZero(ByVal _boolean As Boolean) As String
        If _boolean = True Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    Private Function TrueOrFalse(ByVal _boolean As Boolean) As String
        If _boolean = True Then
            Return "true"
        Else
            Return "false"
        End If
    End Function

    Public Function LoadWebImage(ByVal ImageURL As String) As System.IO.MemoryStream
        Dim imgStream As IO.MemoryStream

        Dim _imageURL = Trim(ImageURL)

        Try
            If _imageURL.ToLower.StartsWith("http://") = False Then
                _imageURL = "http://" & _imageURL
            End If

            Dim client As New System.Net.WebClient()
            imgStream = New IO.MemoryStream(client.DownloadData(_imageURL))
        Catch ex As Exception
            imgStream = Nothing
        End Try
        Return imgStream
    End Function

    ''' <summary>
    ''' Splits on carriage returns and wraps each piece in a paragraph after ValidateString. With
    ''' Windows line ends, every piece after the first starts with a line feed, and a piece that is
    ''' only a line feed, from an empty line, becomes &amp;nbsp;. So a, CR LF, CR LF, b gives
    ''' paragraphs a, &amp;nbsp;, and a third holding the line feed and b.
    ''' </summary>
    Friend Function pWrap(ByVal toWrap As String) As String
        Dim newstring As String = ""

        If toWrap = "" Then
            Return ""
        End If

        For Each richtext As String In toWrap.Split(vbCr)

            If richtext = vbLf Then
                richtext = "&nbsp;"
            End If
            newstring += "<p>" & ValidateString(richtext) & "</p>"

        Next

        Return newstring
    End Function
    ''' <summary>
    ''' Builds the select list for option 1 to 4 of the product in the productData field, so the
    ''' caller must set that field first. The numbers map to form fields ADDITIONALINFO,
    ''' ADDITIONALINFO2, 3 and 4. Any other number, an excluded option or an empty title gives an
    ''' empty string.
    ''' </summary>
    Friend Function GetOption(ByVal optionnumber As Integer) As String

        Dim ExcludeOption As Boolean

        ExcludeOption = productData.GetOption1Excluded
        Dim OptionList As PelradexLibrary.Collections.KeyedList
        Dim OptionListCustom As Boolean = False
        Dim OptionListTitle As String
        Dim HTMLFormElement As String = ""
        '###################################################################
        GetOption = ""
        Select Case optionnumber
            Case 1
                ExcludeOption = productData.GetOption1Excluded
                OptionListTitle = productData.GetOptionList1Name
                OptionList = productData.GetOptionList1
                OptionListCustom = productData.GetOptionList1Custom
                HTMLFormElement = "ADDITIONALINFO"
            Case 2
                ExcludeOption = productData.GetOption2Excluded
                OptionListTitle = productData.GetOptionList2Name
                OptionList = productData.GetOptionList2
                OptionListCustom = productData.GetOptionList2Custom
                HTMLFormElement = "ADDITIONALINFO2"
            Case 3
                ExcludeOption = productData.GetOption3Excluded
                OptionListTitle = productData.GetOptionList3Name
                OptionList = productData.GetOptionList3
                OptionListCustom = productData.GetOptionList3Custom
                HTMLFormElement = "ADDITIONALINFO3"
            Case 4
                ExcludeOption = productData.GetOption4Excluded
                OptionListTitle = productData.GetOptionList4Name
                OptionList = productData.GetOptionList4
                OptionListCustom = productData.GetOptionList4Custom
                HTMLFormElement = "ADDITIONALINFO4"
            Case Else
                Return ""
        End Select
        '###################################################################
        If ExcludeOption = False Then
            If OptionListTitle <> "" Then

                ' Now we can create a drop down list
                GetOption += "<select name=""" & HTMLFormElement & """ onchange=""changeprice(this);"" >"
                GetOption += "<option value=""0^0"">Select " & OptionListTitle.Replace("{Custom}", "") & "</option>"
                ' Custom lists come from the product; otherwise the title names a shared list in
                ' the shop. Each entry has value key^value and shows the key, so the entry Large
                ' with 150 becomes an option whose value is Large^150 and whose text is Large.
                If OptionListCustom Then

                    For Each aVar As DictionaryEntry In OptionList

                        'Not Important
                        '##############################################################
                        GetOption += "<option value=" & Chr(34)
                        GetOption += aVar.Key & "^" & aVar.Value & Chr(34)
                        GetOption += ">" & aVar.Key & "</option>"
                        '##############################################################
                    Next

                Else

                    Try

                        For Each aVar As DictionaryEntry In shopData.GetOptionItems(OptionListTitle)

                            'Not Important
                            '##############################################################

                            GetOption += "<option value=" & Chr(34)
                            GetOption += aVar.Key & "^" & aVar.Value & Chr(34)
                            GetOption += ">" & aVar.Key & "</option>"
                            '##############################################################
                        Next

                    Catch ex As Exception

                        ' If the shop list cannot be read, the error is logged and the whole
                        ' option is dropped, not just its entries.
                        ShopHelper.LogEntry(OptionListTitle & " Option not found")
                        Return ""
                    End Try

                End If
                GetOption += "</select>"
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' The same list for a given product, used for related products. Unlike GetOption, the select
    ''' has no onchange handler and the prompt option has no value.
    ''' </summary>
    Friend Function GetOptionFromProduct(ByVal _product As ProductData, ByVal optionnumber As Integer) As String

        Dim ExcludeOption As Boolean

        ExcludeOption = _product.GetOption1Excluded
        Dim OptionList As PelradexLibrary.Collections.KeyedList
        Dim OptionListCustom As Boolean = False
        Dim OptionListTitle As String
        Dim HTMLFormElement As String = ""
        '###################################################################
        GetOptionFromProduct = ""
        Select Case optionnumber
            Case 1
                ExcludeOption = _product.GetOption1Excluded
                OptionListTitle = _product.GetOptionList1Name
                OptionList = _product.GetOptionList1
                OptionListCustom = _product.GetOptionList1Custom
                HTMLFormElement = "ADDITIONALINFO"
            Case 2
                ExcludeOption = _product.GetOption2Excluded
                OptionListTitle = _product.GetOptionList2Name
                OptionList = _product.GetOptionList2
                OptionListCustom = _product.GetOptionList2Custom
                HTMLFormElement = "ADDITIONALINFO2"
            Case 3
                ExcludeOption = _product.GetOption3Excluded
                OptionListTitle = _product.GetOptionList3Name
                OptionList = _product.GetOptionList3
                OptionListCustom = _product.GetOptionList3Custom
                HTMLFormElement = "ADDITIONALINFO3"
            Case 4
                ExcludeOption = _product.GetOption4Excluded
                OptionListTitle = _product.GetOptionList4Name
                OptionList = _product.GetOptionList4
                OptionListCustom = _product.GetOptionList4Custom
                HTMLFormElement = "ADDITIONALINFO4"
            Case Else
                Return ""
        End Select
        '###################################################################
        If ExcludeOption = False Then
            If OptionListTitle <> "" Then

                ' Now we can create a drop down list
                GetOptionFromProduct += "<select name=""" & HTMLFormElement & """>"
                GetOptionFromProduct += "<option>Select " & OptionListTitle.Replace("{Custom}", "") & "</option>"
                If OptionListCustom Then

                    For Each aVar As DictionaryEntry In OptionList

                        'Not Important
                        '##############################################################
                        GetOptionFromProduct += "<option value=" & Chr(34)
                        GetOptionFromProduct += aVar.Key & "^" & aVar.Value & Chr(34)
                        GetOptionFromProduct += ">" & aVar.Key & "</option>"
                        '##############################################################
                    Next

                Else

                    Try

                        For Each aVar As DictionaryEntry In shopData.GetOptionItems(OptionListTitle)

                            'Not Important
                            '##############################################################

                            GetOptionFromProduct += "<option value=" & Chr(34)
                            GetOptionFromProduct += aVar.Key & "^" & aVar.Value & Chr(34)
                            GetOptionFromProduct += ">" & aVar.Key & "</option>"
                            '##############################################################
                        Next

                    Catch ex As Exception

                        ShopHelper.LogEntry(OptionListTitle & " Option not found")
                        Return ""
                    End Try

                End If
                GetOptionFromProduct += "</select>"
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    Function ThumbnailCallback() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Keeps the text before the first _start and everything from the first _end on, so the end
    ''' token itself stays. With [x] and [/x], ab[x]cd[/x]e gives ab[/x]e. A missing token makes
    ''' Substring or Remove throw.
    ''' </summary>
    Private Function RemoveString(ByVal _inString As String, ByVal _start As String, ByVal _end As String) As String
        Dim start As String = _inString.Substring(0, _inString.IndexOf(_start))
        _inString = _inString.Remove(0, _inString.IndexOf(_end))
        Return start + _inString

    End Function

    ''' <summary>
    ''' Reads footer.inc on every call and writes it followed by &lt;/body&gt;&lt;/html&gt;, so
    ''' nothing may be written to the page after this. The tracking code is inserted after
    ''' PelraDexLink, so tokens inside it are not expanded.
    ''' </summary>
    Friend Sub WriteFooter(ByVal _shopData As ShopData, ByVal _currentWriter As IO.StreamWriter)
        Dim myReader As New IO.StreamReader(theme_path & "footer.inc")

        Dim allData As String = myReader.ReadToEnd
        ' Footer HTML passes through HotSpotPublish, so images it references are queued for
        ' copying.
        UpdateString("#SF3.FOOTER#", HotSpotPublish(_shopData.GetFooter), allData, "footer.inc")

        'Add Sf4 URL 
        PelraDexLink(allData)
        'CurrentShopOptions.ExtraHTML
        UpdateString("#SF3.SEOTRACKINGCODE#", _shopData.CurrentShopOptions.ExtraHTML, allData, "footer.inc")

        _currentWriter.WriteLine(allData)

        myReader.Close()

        _currentWriter.WriteLine("")
        _currentWriter.WriteLine("</body>")
        _currentWriter.WriteLine("</html>")
    End Sub


    ''' <summary>
    ''' Writes cart.htm: the header, then the theme's cart.inc with #SF3.HOTSPOT# filled from the
    ''' shop's _cart.info and #SF3.CURR# from the checkout currency, then the footer. Both files
    ''' must exist. A missing file raises an exception; the method itself only ever returns True.
    ''' </summary>
    Friend Function GenerateCart(ByVal _path As String, ByVal _sd As ShopData) As Boolean

        myWriter = IO.File.CreateText(_path & "\\" & "cart.htm")
        AddtoURLMap("cart.htm", "Cart")
        'update items on template	
        Dim htmlContents As String = String.Copy(masterHeader)

        UpdateString("#SF3.NAME#", shopData.GetName, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.KEYWORDS#", _sd.GetKeywords, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DESCRIPTION#", _sd.GetDescription, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.SHOPHEADER#", HotSpotPublish(_sd.GetHeader), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.THEMEHEADER#", themeHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.METATITLE#", shopData.GetName + " Cart", htmlContents, "templateHeader.dat")
        UpdateString("#SF3.LEFTHANDLINK#", leftHandLinks, htmlContents, "templateHeader.dat")
        'PelraDexLink
        PelraDexLink(htmlContents)
        myWriter.WriteLine(htmlContents)
        myWriter.WriteLine("")

        Dim myReader As IO.StreamReader
        Dim catContents As String

        myReader = New IO.StreamReader(theme_path & "cart.inc")
        catContents = myReader.ReadToEnd
        myReader.Close()

        myReader = New IO.StreamReader(shop_dat_path & "_cart.info")

        Dim content As String = myReader.ReadToEnd
        myReader.Close()

        UpdateString("#SF3.HOTSPOT#", content, catContents, "cart.inc")
        UpdateString("#SF3.CURR#", _sd.GetCheckoutCurrency(), catContents, "cart.inc")

        'Add Sf4 URL 
        PelraDexLink(catContents)
        ' Complete File CLear off writer
        myWriter.WriteLine(catContents)

        WriteFooter(_sd, myWriter)
        myWriter.Close()

        Return True

    End Function


    ''' <summary>
    ''' Like GenerateCart, but for checkout.htm with checkout.inc and checkout.info, plus the shop
    ''' id. The voucher section between #SF3.VOUCHERSTART# and #SF3.VOUCHEREND# stays only when
    ''' UseVoucher is set, with #SF3.VOUCHER# filled. Otherwise it is cut. The end token is removed
    ''' in both cases.
    ''' </summary>
    Friend Function GenerateCheckout(ByVal _path As String, ByVal _sd As ShopData) As Boolean

        myWriter = IO.File.CreateText(_path & "\checkout.htm")
        AddtoURLMap("checkout.htm", "checkout")
        'update items on template	
        Dim htmlContents As String = String.Copy(masterHeader)

        UpdateString("#SF3.NAME#", _sd.GetName & " (" & _sd.GetName & ")", htmlContents, "templateHeader.dat")
        UpdateString("#SF3.KEYWORDS#", _sd.GetKeywords, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DESCRIPTION#", _sd.GetDescription, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.SHOPHEADER#", HotSpotPublish(_sd.GetHeader), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.THEMEHEADER#", themeHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.METATITLE#", _sd.GetName + " Checkout", htmlContents, "templateHeader.dat")
        UpdateString("#SF3.LEFTHANDLINK#", leftHandLinks, htmlContents, "templateHeader.dat")
        PelraDexLink(htmlContents)
        myWriter.WriteLine(htmlContents)
        myWriter.WriteLine("")

        Dim myReader As IO.StreamReader
        Dim catContents As String

        myReader = New IO.StreamReader(theme_path & "checkout.inc")
        catContents = myReader.ReadToEnd
        myReader.Close()

        Dim myreader1 As New IO.StreamReader(shop_dat_path & "checkout.info")
        Dim content As String = myreader1.ReadToEnd

        myreader1.Close()

        UpdateString("#SF3.HOTSPOT#", content, catContents, "checkout.inc")
        UpdateString("#SF3.SH_ID#", _sd.GetShopId, catContents, "checkout.inc")


        UpdateString("#SF3.CURR#", _sd.GetCheckoutCurrency(), catContents, "checkout.inc")

        If _sd.CurrentShopOptions.UseVoucher Then
            UpdateString("#SF3.VOUCHERSTART#", "", catContents, "checkout.inc")
            UpdateString("#SF3.VOUCHER#", _sd.CurrentShopOptions.VoucherText, catContents, "checkout.inc")

        Else
            Try

                Dim beforeBlock As String = catContents.Substring(0, catContents.IndexOf("#SF3.VOUCHERSTART#"))

                Dim afterBlock As String = catContents.Substring(catContents.IndexOf("#SF3.VOUCHEREND#"))
                catContents = beforeBlock + afterBlock
            Catch ex As Exception

            End Try

        End If

        UpdateString("#SF3.VOUCHEREND#", "", catContents, "checkout.inc")
        PelraDexLink(catContents)
        ' Complete File CLear off writer
        myWriter.WriteLine(catContents)


        WriteFooter(_sd, myWriter)

        myWriter.Close()

        Return True

    End Function

    ' Version one which produces to complex HTML
    Friend Function GenerateCart1(ByVal _path As String, ByVal _sd As ShopData) As Boolean

        ' Writes cart.htm under the same name as GenerateCart, so whichever runs last decides the
        ' file. It fills #SF3.HEADERDATA# and #SF3.THEMEDATA# rather than the SHOPHEADER and
        ' THEMEHEADER tokens, and it writes script tags instead of a theme body.
        myWriter = IO.File.CreateText(_path & "\cart.htm")

        Dim htmlContents As String = String.Copy(masterHeader)

        'update items on template	
        htmlContents = htmlContents.Replace("#SF3.NAME#", _sd.GetName & " (" & _sd.GetName & ")")
        htmlContents = htmlContents.Replace("#SF3.KEYWORDS#", _sd.GetKeywords)
        htmlContents = htmlContents.Replace("#SF3.DESCRIPTION#", _sd.GetDescription)

        htmlContents = htmlContents.Replace("#SF3.HEADERDATA#", _sd.GetHeader)
        htmlContents = htmlContents.Replace("#SF3.THEMEDATA#", themeHeader)

        myWriter.WriteLine(htmlContents)
        myWriter.WriteLine("")

        'add trolley script
        myWriter.WriteLine("<script type=""text/javascript"" src=""products.js""></script>")


        ' now do the .js mess 
        myWriter.WriteLine("<script language=""JavaScript1.3"" type=""text/javascript"" src=""common/pelradex_core.js""></script>")

        myWriter.WriteLine("")

        WriteFooter(_sd, myWriter)

        myWriter.Close()

        Return True

    End Function


    ' Version one which produces to complex HTML
    Friend Function GenerateCheckout2(ByVal _path As String, ByVal _sd As ShopData) As Boolean

        ' Writes checkout.htm from cart.inc in the config templates folder rather than the theme
        ' folder. Neither its header nor its body goes through PelraDexLink.
        myWriter = IO.File.CreateText(_path & "\checkout.htm")

        Dim htmlContents As String = String.Copy(masterHeader)

        'update items on template	
        htmlContents = htmlContents.Replace("#SF3.NAME#", shopData.GetName)
        htmlContents = htmlContents.Replace("#SF3.KEYWORDS#", _sd.GetKeywords)
        htmlContents = htmlContents.Replace("#SF3.DESCRIPTION#", _sd.GetDescription)
        htmlContents = htmlContents.Replace("#SF3.SHOPHEADER#", HotSpotPublish(_sd.GetHeader))
        htmlContents = htmlContents.Replace("#SF3.THEMEHEADER#", themeHeader)

        myWriter.WriteLine(htmlContents)
        myWriter.WriteLine("")


        Dim myReader As New IO.StreamReader(template_path & "cart.inc")

        Dim allData As String = myReader.ReadToEnd
        myReader.Close()

        myWriter.WriteLine(allData)


        WriteFooter(_sd, myWriter)

        myWriter.Close()

        Return True

    End Function


    ''' <summary>
    ''' Writes an info page to the given path. GetMetaForInfopage is called with spaces in the page
    ''' name turned into underscores, and must return at least three entries: title, description and
    ''' keywords. Each empty entry falls back to the page name or the shop's own value.
    ''' </summary>
    Friend Function GenerateInfoPage(ByVal _htmlFile As String, ByVal _sd As ShopData, ByVal _InfoPageName As String, ByVal _htmlContent As String) As Boolean
        GoApplication.LastPublishedInfoPage = _htmlFile
        myWriter = IO.File.CreateText(_htmlFile)

        Dim htmlContents As String = String.Copy(masterHeader)

        Dim meta() As String = GetXml.GetMetaForInfopage(_sd.GetFileName(True), _InfoPageName.Replace(" ", "_"))
        'update items on template	
        UpdateString("#SF3.NAME#", ValidateString(_InfoPageName), htmlContents, "templateHeader.dat")
        If meta(0).Equals("") Then
            UpdateString("#SF3.METATITLE#", ValidateString(_InfoPageName), htmlContents, "templateHeader.dat")
        Else
            UpdateString("#SF3.METATITLE#", ValidateString(meta(0)), htmlContents, "templateHeader.dat")
        End If
        If meta(1).Equals("") Then
            UpdateString("#SF3.DESCRIPTION#", ValidateString(_sd.GetMetadescription), htmlContents, "templateHeader.dat")
        Else
            UpdateString("#SF3.DESCRIPTION#", ValidateString(meta(1)), htmlContents, "templateHeader.dat")
        End If
        If meta(2).Equals("") Then
            UpdateString("#SF3.KEYWORDS#", ValidateString(_sd.GetKeywords), htmlContents, "templateHeader.dat")
        Else
            UpdateString("#SF3.KEYWORDS#", ValidateString(meta(2)), htmlContents, "templateHeader.dat")
        End If

        UpdateString("#SF3.SHOPHEADER#", HotSpotPublish(_sd.GetHeader), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.THEMEHEADER#", themeHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.LEFTHANDLINK#", leftHandLinks, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DATAFILE#", _InfoPageName, htmlContents, "templateHeader.dat")

        'add Sf4 URL
        PelraDexLink(htmlContents)

        myWriter.WriteLine(htmlContents)
        myWriter.WriteLine("")

        ' The page body is info.inc with #SF3.INFOPAGECONTENT# filled from the caller's HTML after
        ' HotSpotPublish. This body is not passed through PelraDexLink.
        myReader = New IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\" & "info.inc")
        Dim infoContents As String = myReader.ReadToEnd
        myReader.Close()

        'Update infoContents
        '####################################################
        UpdateString("#SF3.INFOPAGECONTENT#", HotSpotPublish(_htmlContent), infoContents, "info.inc")
        '####################################################

        myWriter.WriteLine(infoContents)

        WriteFooter(_sd, myWriter)

        myWriter.Close()

        Return True

    End Function

    ''' <summary>
    ''' Writes search.htm: the header, then the theme's search.inc with #SF3.HOTSPOT# filled from
    ''' search.info in the shop data folder, then the footer.
    ''' </summary>
    Friend Function GenerateSearch(ByVal _path As String, ByVal _sd As ShopData) As Boolean

        myWriter = IO.File.CreateText(_path & "\search.htm")
        AddtoURLMap("search.htm", "search page")
        'update items on template	
        Dim htmlContents As String = String.Copy(masterHeader)
        UpdateString("#SF3.NAME#", _sd.GetName & " (" & _sd.GetName & ")", htmlContents, "templateHeader.dat")
        UpdateString("#SF3.METATITLE#", _sd.GetName + " Search", htmlContents, "templateHeader.dat")
        UpdateString("#SF3.KEYWORDS#", _sd.GetKeywords, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DESCRIPTION#", _sd.GetDescription, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.SHOPHEADER#", HotSpotPublish(_sd.GetHeader), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.THEMEHEADER#", themeHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.LEFTHANDLINK#", leftHandLinks, htmlContents, "templateHeader.dat")

        PelraDexLink(htmlContents)
        myWriter.WriteLine(htmlContents)
        myWriter.WriteLine("")

        'now do the content 
        Dim catContents As String
        Dim myReader = New IO.StreamReader(theme_path & "search.inc")
        catContents = myReader.ReadToEnd
        myReader.Close()

        myReader = New IO.StreamReader(shop_dat_path & "search.info")
        Dim content As String = myReader.ReadToEnd
        myReader.Close()

        UpdateString("#SF3.HOTSPOT#", content, catContents, "search.inc")
        'Add Sf4 URL 
        PelraDexLink(catContents)
        ' Complete File CLear off writer
        myWriter.WriteLine(catContents)

        WriteFooter(_sd, myWriter)

        myWriter.Close()

        Return True

    End Function


    ''' <summary>
    ''' Writes index.html directly into _shopWebPath; this method does not use GetRealPath. Meta
    ''' values are inserted without ValidateString.
    ''' </summary>
    Friend Sub GenerateIndexFile(ByVal _shopWebPath As String, ByVal _sd As ShopData)
        myWriter = IO.File.CreateText(_shopWebPath & "\index.html")
        AddtoURLMap("index.html", "home page")
        Dim htmlContents As String = String.Copy(masterHeader)

        Dim meta_desc As String = ""
        Dim meta_title As String = ""
        Dim meta_keys As String = ""

        ' The meta title is the shop meta title plus a space. When that title is empty, it is
        ' instead a space, the category names from CSVArray and the shop name, so categories Mugs
        ' and Jugs in shop Gifts give a leading space and Mugs, Jugs,  Gifts. The description
        ' follows the same rule.
        meta_title = shopData.GetMetaTitle & " " & IIf(shopData.GetMetaTitle = "", CSVArray(shopData.GetCategories) & " " & shopData.GetName, "")
        meta_desc = shopData.GetMetadescription & " " & IIf(shopData.GetMetadescription = "", CSVArray(shopData.GetCategories) & " " & shopData.GetName, "")
        meta_keys = shopData.GetKeywords

        'update items on template	
        UpdateString("#SF3.NAME#", _sd.GetName, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.KEYWORDS#", (meta_keys), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DESCRIPTION#", (meta_desc), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.METATITLE#", (meta_title), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.SHOPHEADER#", HotSpotPublish(_sd.GetHeader), htmlContents, "templateHeader.dat")
        UpdateString("#SF3.THEMEHEADER#", themeHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.LEFTHANDLINK#", leftHandLinks, htmlContents, "templateHeader.dat")

        PelraDexLink(htmlContents)

        myWriter.WriteLine(htmlContents)

        Dim reader As New IO.StreamReader(Application.StartupPath & "\themes\" & _sd.GetTheme & "\index.inc")

        Dim allData As String = reader.ReadToEnd
        reader.Close()

        ' index.info is optional. When it is absent, the #SF3.INDEXPAGECONTENT# token stays in the
        ' page text.
        If IO.File.Exists(_sd.GetFilePath + "\index.info") Then
            Dim myReader As New IO.StreamReader(_sd.GetFilePath + "\index.info")
            UpdateString("#SF3.INDEXPAGECONTENT#", HotSpotPublish(myReader.ReadToEnd), allData, "Index.Inc")

            myReader.Close()
        End If

        PelraDexLink(allData)

        myWriter.Write(allData)

        WriteFooter(_sd, myWriter)

        myWriter.Close()

    End Sub

    ''' <summary>
    ''' Writes categorylist.htm: the header, a heading, and one link per category listed in the shop
    ''' XML, each pointing to its display-name page and showing the name from the category's XML. No
    ''' footer is written; the page ends with closing div, row and table tags.
    ''' </summary>
    Friend Function GenerateCategoryList(ByVal _path As String, ByVal _shopData As ShopData) As Boolean
        myWriter = IO.File.CreateText(_path & "\categorylist.htm")
        AddtoURLMap("categorylist.htm", "categorylist page")
        'update items on template	
        Dim htmlContents As String = String.Copy(masterHeader)
        UpdateString("#SF3.NAME#", _shopData.GetName & " (" & _shopData.GetName & ")", htmlContents, "templateHeader.dat")
        UpdateString("#SF3.KEYWORDS#", _shopData.GetKeywords, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.DESCRIPTION#", _shopData.GetDescription, htmlContents, "templateHeader.dat")

        UpdateString("#SF3.HEADERDATA#", _shopData.GetHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.THEMEDATA#", themeHeader, htmlContents, "templateHeader.dat")
        UpdateString("#SF3.LEFTHANDLINK#", leftHandLinks, htmlContents, "templateHeader.dat")


        myWriter.WriteLine(htmlContents)

        myWriter.WriteLine("")
        myWriter.WriteLine("<h1>Category List</h1>")

        'load shop xml document
        Dim doc As New Xml.XmlDocument
        doc.Load(_shopData.GetFileName(True))

        'setup hotspot search string
        Dim catDoc As New Xml.XmlDocument
        ' Category XML files sit beside the shop file, at its folder plus id.xml.
        For Each xmlNode As Xml.XmlNode In doc.DocumentElement.SelectSingleNode("/shop/categories")
            Dim path As String = _shopData.GetFileName(True)
            path = path.Substring(0, path.LastIndexOf("\") + 1)
            Dim filename As String = xmlNode.Attributes.GetNamedItem("id").Value & ".xml"
            catDoc.Load(path & xmlNode.Attributes.GetNamedItem("id").Value & ".xml")
            Dim strLine As String = vbTab & vbTab & vbTab & "<A HREF="""
            strLine &= xmlNode.Attributes.GetNamedItem("id").Value
            strLine &= ".htm"">"
            strLine &= catDoc.DocumentElement.Attributes.GetNamedItem("name").Value
            strLine &= "</a>"
            myWriter.WriteLine(vbTab & vbTab & vbTab & "<A HREF=""" & GetRealName(xmlNode.Attributes.GetNamedItem("id").Value & ".xml") & """>" & catDoc.DocumentElement.Attributes.GetNamedItem("name").Value & "</a>")
        Next

        myWriter.WriteLine(vbTab & "</div></td>")
        myWriter.WriteLine("</tr></table><BR>")

        myWriter.Close()

        Return True

    End Function


    ''' <summary>
    ''' Writes one product listing block straight to myWriter, which must already be open. The price
    ''' is divided by 100, so 1250 becomes 12.5 and ensureFormat writes 12.50. Shipping is parsed
    ''' and divided the same way.
    ''' </summary>
    Private Sub WriteProdInCat1(ByVal _pd As ProductData, ByVal _optSet1 As String, ByVal _optSet2 As String)

        Dim productfilename As String = _pd.GetFileName(True).Replace(".xml", ".htm")
        Dim partsPrice As Decimal = _pd.GetPrice() / 100
        Dim partsShipping As Decimal = (Decimal.Parse(_pd.GetShippingPerWeight()) / 100)

        myWriter.WriteLine(vbTab & vbTab & "<div class=""productList"">")
        myWriter.WriteLine(vbTab & vbTab & vbTab & "<h3><A HREF=""" & productfilename & """>")
        myWriter.WriteLine(vbTab & vbTab & vbTab & "<img src=""images/thumb" & _pd.GetImage & """ + title=""" & _pd.GetImage & " ;" & """>")
        myWriter.WriteLine(vbTab & vbTab & vbTab & "<A HREF=""" & productfilename & """>" & _pd.GetName & "</a></h3>")
        myWriter.WriteLine(vbTab & vbTab & vbTab & Me.currencyCode & ensureFormat(partsPrice.ToString))
        myWriter.WriteLine(vbTab & vbTab & vbTab & "<FORM NAME=""order"">")
        myWriter.WriteLine(vbTab & vbTab & vbTab & vbTab & "Quantity: <input type=""text"" size=""2"" maxlength=""3"" name=""QUANTITY"" onChange=""this.value=CKquantity(this.value)"" value=""" & _pd.GetDefaultQauntity & """>")
        myWriter.WriteLine(vbTab & vbTab & vbTab & vbTab & "<input type=hidden name=""PRICE""" & vbTab & vbTab & vbTab & "value=""" & ensureFormat(partsPrice.ToString) & """>")
        myWriter.WriteLine(vbTab & vbTab & vbTab & vbTab & "<input type=hidden name=""NAME""" & vbTab & vbTab & vbTab & "value=""" & _pd.GetName & """>")
        myWriter.WriteLine(vbTab & vbTab & vbTab & vbTab & "<input type=hidden name=""ID_NUM""" & vbTab & vbTab & "value=""" & productfilename.Replace(".htm", "") & """>")
        myWriter.WriteLine(vbTab & vbTab & vbTab & vbTab & "<input type=hidden name=""SHIPPING""" & vbTab & "value=""" & ensureFormat(partsShipping.ToString) & """>")

        If Not ((_optSet1.Equals(""))) Then
            myWriter.WriteLine(vbTab & vbTab & _optSet1 & "<BR>")
        End If
        If Not ((_optSet2.Equals(""))) Then
            myWriter.WriteLine(vbTab & vbTab & _optSet2 & "<BR>")
        End If

        myWriter.WriteLine(vbTab & vbTab & vbTab & vbTab & "<input type=button value=""  Add to Cart  "" onClick=""AddToCart(this.form);"">")
        myWriter.WriteLine(vbTab & vbTab & vbTab & "</FORM>")
        myWriter.WriteLine(vbTab & vbTab & "</div>")
    End Sub

    ''' <summary>
    ''' Pads a number string to two decimals: 12 becomes 12.00 and 12.5 becomes 12.50. Values with
    ''' two or more decimals come back as they are, because String.Format ignores the numeric
    ''' pattern for a string argument, so 12.345 stays 12.345.
    ''' </summary>
    Private Function ensureFormat(ByVal _value As String) As String
        If _value.IndexOf(".") = -1 Then
            Return _value + ".00"
        Else

            If _value.Remove(0, _value.LastIndexOf(".") + 1).Length = 1 Then
                Return _value + "0"
            Else
                Return String.Format("{0:0.00}", _value)
            End If
        End If

    End Function
    'open the shop.xml and find the global delivery charges


    Friend Sub CreateProductsJSFile(ByVal _shopPath As String, ByVal _products As ArrayList, ByVal _shXmlFile As String)
        'open shop_path open products.js for writing. overwriting old text
        myWriter = IO.File.CreateText(_shopPath & "\products.js")
        myWriter.WriteLine("//-- The symbol to use for the javascript trolley and checkout")

        'currency 0 is $, 1 is £, 2 is € and 3 is ¤
        Select Case shopData.GetCurrency
            Case 0
                myWriter.WriteLine("MonetarySymbol" & vbTab & "= ""$""")
            Case 1
                myWriter.WriteLine("MonetarySymbol" & vbTab & "= ""&pound;""")
            Case 2
                myWriter.WriteLine("MonetarySymbol" & vbTab & "= ""&euro;""")
            Case 3
                myWriter.WriteLine("MonetarySymbol" & vbTab & "= ""&curren;""")
        End Select


        myWriter.WriteLine("//-- List of Products; used in the SEARCH and the checkout/basket")
        myWriter.WriteLine("//-- Array key")
        myWriter.WriteLine("//-- name^id.htm^summary^keyword^price^shipping^tax^shipping^weight^id")
        myWriter.WriteLine("var s = new Array();")
        myWriter.WriteLine("var x=0;")
        myWriter.WriteLine("")
        'open shop.xml and loop through product listings

        Dim xmlProdDoc As New Xml.XmlDocument
        Dim prodName As String = ""
        Dim prodCode As String = ""
        Dim prodKeywords As String = ""
        Dim prodPrice As String = "0"
        Dim prodWeight As String = ""
        Dim shopProdTax As String = ""
        Dim prodTax As String = ""
        Dim prodShipping As String = ""
        Dim prodWeightRate As String = ""
        Dim prodShopkeeperID As String = ""
        Dim prodStatus As String = "1"
        Dim stringContent As String = ""
        Dim prodDesc As String = ""

        ' Each list entry is a full path to a product XML file. The page name comes from
        ' RenameList through GetRealName, for example Red_Mug.htm.
        For Each x As String In _products
            xmlProdDoc.Load(x)
            Dim pageFile As String = x.Remove(0, x.LastIndexOf("\") + 1)
            pageFile = GetRealName(pageFile.Replace(".xml", ".htm"))
            'Get Product Name
            prodStatus = xmlProdDoc.DocumentElement.Attributes.GetNamedItem("active").Value
            ' The shopkeeper id is upper-cased, and falls back to the product's id attribute when
            ' it is empty.
            prodShopkeeperID = xmlProdDoc.DocumentElement.SelectSingleNode("/product/shopkeeper_id").InnerText.ToUpper

            'hack if no shop keper id is set
            If prodShopkeeperID = "" Then
                prodShopkeeperID = xmlProdDoc.DocumentElement.Attributes.GetNamedItem("id").Value.ToUpper
            End If

            prodName = xmlProdDoc.DocumentElement.Attributes.GetNamedItem("name").Value

            ' GEt Short Desc
            prodDesc = xmlProdDoc.DocumentElement.SelectSingleNode("/product/short_description").InnerText

            ' Get Keywords
            prodKeywords = xmlProdDoc.DocumentElement.SelectSingleNode("/product/meta/keywords").InnerText

            'Get prodPrice
            prodPrice = xmlProdDoc.DocumentElement.SelectSingleNode("/product/price").InnerText

            ' Get prodShipping
            prodWeight = xmlProdDoc.DocumentElement.SelectSingleNode("/product/shipping").Attributes.GetNamedItem("peritem").Value

            'Get ProdWeightRate
            prodWeightRate = xmlProdDoc.DocumentElement.SelectSingleNode("/product/shipping").Attributes.GetNamedItem("perweight").Value

            ' Per-item and per-weight shipping values are padded to two decimals; the price is
            ' copied exactly as stored.
            prodWeight = ensureFormat(prodWeight)
            prodWeightRate = ensureFormat(prodWeightRate)

            shopProdTax = xmlProdDoc.DocumentElement.SelectSingleNode("/product/price").Attributes.GetNamedItem("taxname").Value

            'Determine Taxrate for product
            If shopProdTax = "" Then
                prodTax = shopData.GetDefaultTaxRate
            Else
                prodTax = xmlProdDoc.DocumentElement.SelectSingleNode("/product/price").Attributes.GetNamedItem("tax").Value
            End If
            'Test For tax exemption
            If xmlProdDoc.DocumentElement.SelectSingleNode("/product/tax_exempt").InnerText = "yes" Then
                prodTax = "0.00"
            End If
            'Add tax field

            stringContent = "s[x++] = """ & prodName & "^" & pageFile & "^" & prodDesc & "^" & prodKeywords & "^" & prodPrice & "^" & prodWeight & "^" & prodTax & "^" & pageFile & "^" & prodWeightRate & "^" & prodShopkeeperID & """;"

            'if active then write to product list
            If prodStatus = "1" Then myWriter.WriteLine(stringContent)

        Next

        myWriter.WriteLine("")
        myWriter.WriteLine("")
        myWriter.WriteLine("//--- ----------------------------------------------")
        myWriter.WriteLine("//--- Define the Shipping Zones")
        myWriter.WriteLine("var shippingZones   = new Array();")
        myWriter.WriteLine("var zoneWeight      = new Array();   // weight^price")
        ' myWrtter output - global shop shipping policy setting 
        myWriter.WriteLine("var taxItems      = new Array();   // taxcode^percent")

        myWriter.WriteLine("var shippingPolicy  = """ & shopData.GetShippingPolicy & """;")

        myWriter.WriteLine("")
        myWriter.WriteLine("function zone(title,taxrate,taxexempt,description,maxthres,maxprice,minthres,minprice,peritem,perbasket,perpercent,perpolicy){")
        myWriter.WriteLine(vbTab & "this.title        = title;")
        myWriter.WriteLine(vbTab & "this.taxrate      = taxrate;")
        myWriter.WriteLine(vbTab & "this.taxexempt    = taxexempt;")
        myWriter.WriteLine(vbTab & "this.description" & vbTab & "= description;")
        myWriter.WriteLine(vbTab & "this.maxthres     = maxthres;")
        myWriter.WriteLine(vbTab & "this.maxprice     = maxprice;")
        myWriter.WriteLine(vbTab & "this.minthres     = minthres;")
        myWriter.WriteLine(vbTab & "this.minprice     = minprice;")
        myWriter.WriteLine(vbTab & "this.peritem      = peritem;")
        myWriter.WriteLine(vbTab & "this.perbasket    = perbasket;")
        myWriter.WriteLine(vbTab & "this.perpercent   = perpercent;")
        myWriter.WriteLine(vbTab & "this.policy   = perpolicy;")

        myWriter.WriteLine("}")


        myWriter.WriteLine("")

        myWriter.WriteLine("function taxrate(_key, _value){")
        myWriter.WriteLine(vbTab & "this.key        = _key;")
        myWriter.WriteLine(vbTab & "this.value        = _value;")
        myWriter.WriteLine("}")

        myWriter.WriteLine("")

        'Write AllTaxes Here

        myWriter.WriteLine("x=0;")

        ' One taxItems entry per shop tax, with the key quoted as text and the rate written as a
        ' bare number.
        For Each entry As DictionaryEntry In shopData.GetTaxList
            myWriter.WriteLine("taxItems[x++] = new taxrate(""" & entry.Key & Chr(34) & "," & entry.Value.ToString & ");")

        Next

        myWriter.WriteLine("")
        myWriter.WriteLine("x=0;")
        Dim xmlShipDoc As New Xml.XmlDocument
        xmlShipDoc.Load(_shXmlFile)
        Dim GroupCount As Integer = 0
        Dim ItemCount As Integer = 0

        myWriter.WriteLine("")
        Dim nodeal As Boolean = False
        Dim noderb As Boolean = False
        Dim shippingString As String = ""
        Dim shippingPolicy As String = ""
        Dim shippingTitle As String = "Please Select"
        Dim shippingTax As String = "0"
        Dim shippingExempt As String = "0"
        Dim shippingWeight As String = "0"
        Dim shippingBasket As String = "0"
        Dim shippingBasketPrice As String = "0"
        Dim shippingDescription As String = " "
        Dim shippingmaxthr As String = "0"
        Dim shippingmaxPrice As String = "0"
        Dim shippingminthr As String = "0"
        Dim shippingminPrice As String = "0"
        Dim shippingPercent As String = "0"
        'create dummy Option

        shippingPolicy = "none"
        myWriter.WriteLine("")
        myWriter.WriteLine("")

        shippingString += "shippingZones[x++] = new zone("
        shippingString += """" & shippingTitle & """,""" & shippingTax & """," & shippingExempt & ","
        shippingString += """" & shippingDescription & ""","
        shippingString += shippingmaxthr & "," & shippingmaxPrice & "," & shippingminthr & "," & shippingminPrice & ","
        shippingString += shippingWeight & "," & shippingBasket & ","
        shippingString += shippingPercent & ",""" & shippingPolicy & """)"
        myWriter.WriteLine(shippingString)

        myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "] = new Array();")

        ' GroupCount tracks x. Every enabled zone writes exactly one zoneWeight group and raises
        ' GroupCount once, so zoneWeight[n] belongs to shippingZones[n]. Disabled zones write
        ' nothing and shift no index.
        GroupCount += 1
        ItemCount = 0

        For Each xmlnodex As Xml.XmlNode In xmlShipDoc.SelectSingleNode("/shop/shipping").ChildNodes
            shippingString = ""

            ' Only zones whose enabled attribute is 1 are written. The same flag variable is then
            ' reused for the itemsplice attribute.
            nodeal = xmlnodex.Attributes.GetNamedItem("enabled").Value = "1"

            If nodeal Then
                shippingTitle = xmlnodex.Attributes.GetNamedItem("title").Value

                shippingTax = xmlnodex.Attributes.GetNamedItem("taxrate").Value
                shippingExempt = xmlnodex.Attributes.GetNamedItem("taxexempt").Value
                ' Amounts are divided by 100 from the attribute text, so a peritem of 250 becomes
                ' 2.5. The tax rate and the exemption flag are copied as they are.
                shippingWeight = (xmlnodex.Attributes.GetNamedItem("peritem").Value / 100).ToString
                shippingBasket = (xmlnodex.Attributes.GetNamedItem("perbasket").Value / 100).ToString
                shippingPercent = (xmlnodex.Attributes.GetNamedItem("perpercent").Value / 100).ToString
                shippingPolicy = xmlnodex.Attributes.GetNamedItem("policy").Value

                nodeal = xmlnodex.Attributes.GetNamedItem("itemsplice").Value = "1"
                noderb = xmlnodex.Attributes.GetNamedItem("basketsplice").Value = "1"

                ' Temporay code im waiting for themues to change their javascripts
                If shippingPolicy = "percart" Then shippingPolicy = "perbasket"
                If nodeal = True Then
                    If shippingPolicy = "peritem" Then shippingPolicy = "itemsplice"
                End If
                If noderb = True Then
                    If shippingPolicy = "perbasket" Then shippingPolicy = "basketsplice"
                End If

                shippingDescription = xmlnodex.SelectSingleNode("description").InnerText
                shippingmaxthr = (xmlnodex.SelectSingleNode("maxshipping").Attributes.GetNamedItem("threshold").Value / 100).ToString
                shippingmaxPrice = (xmlnodex.SelectSingleNode("maxshipping").Attributes.GetNamedItem("price").Value / 100).ToString
                shippingminthr = (xmlnodex.SelectSingleNode("minshipping").Attributes.GetNamedItem("threshold").Value / 100).ToString
                shippingminPrice = (xmlnodex.SelectSingleNode("minshipping").Attributes.GetNamedItem("price").Value / 100).ToString

                'teste bed here
                myWriter.WriteLine("")
                myWriter.WriteLine("")
                shippingString += "shippingZones[x++] = new zone("
                shippingString += """" & shippingTitle & """,""" & shippingTax & """," & shippingExempt & ","
                shippingString += """" & shippingDescription & ""","
                shippingString += shippingmaxthr & "," & shippingmaxPrice & "," & shippingminthr & "," & shippingminPrice & ","
                shippingString += shippingWeight & "," & shippingBasket & ","
                shippingString += shippingPercent & ",""" & shippingPolicy & """)"
                myWriter.WriteLine(shippingString)

                ' Each policy reads its key^value rows from a different child element:
                ' pricesplicing, cartsplicing, cartweights, or weights for every other policy. An
                ' enabled zone must contain the child its policy needs.
                If shippingPolicy = "itemsplice" Then

                    myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "] = new Array();")
                    ItemCount = 0

                    For Each childXmlNode As Xml.XmlNode In xmlnodex.SelectSingleNode("pricesplicing").ChildNodes
                        Dim stringline As String = "zoneWeight[" & GroupCount.ToString & "]" & "[" & ItemCount.ToString & "]" & " = """ & childXmlNode.Attributes.GetNamedItem("key").Value & "^" & childXmlNode.Attributes.GetNamedItem("value").Value & """;"
                        myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "]" & "[" & ItemCount.ToString & "]" & " = """ & childXmlNode.Attributes.GetNamedItem("key").Value & "^" & childXmlNode.Attributes.GetNamedItem("value").Value & """;")
                        ItemCount += 1
                    Next
                    GroupCount += 1
                    ItemCount = 0
                ElseIf shippingPolicy = "basketsplice" Then

                    myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "] = new Array();")
                    ItemCount = 0
                    For Each childXmlNode As Xml.XmlNode In xmlnodex.SelectSingleNode("cartsplicing").ChildNodes
                        Dim stringline As String = "zoneWeight[" & GroupCount.ToString & "]" & "[" & ItemCount.ToString & "]" & " = """ & childXmlNode.Attributes.GetNamedItem("key").Value & "^" & childXmlNode.Attributes.GetNamedItem("value").Value & """;"
                        myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "]" & "[" & ItemCount.ToString & "]" & " = """ & childXmlNode.Attributes.GetNamedItem("key").Value & "^" & childXmlNode.Attributes.GetNamedItem("value").Value & """;")
                        ItemCount += 1
                    Next
                    GroupCount += 1
                    ItemCount = 0
                ElseIf shippingPolicy = "percartweight" Then

                    myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "] = new Array();")
                    ItemCount = 0
                    For Each childXmlNode As Xml.XmlNode In xmlnodex.SelectSingleNode("cartweights").ChildNodes
                        Dim stringline As String = "zoneWeight[" & GroupCount.ToString & "]" & "[" & ItemCount.ToString & "]" & " = """ & childXmlNode.Attributes.GetNamedItem("key").Value & "^" & childXmlNode.Attributes.GetNamedItem("value").Value & """;"
                        myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "]" & "[" & ItemCount.ToString & "]" & " = """ & childXmlNode.Attributes.GetNamedItem("key").Value & "^" & childXmlNode.Attributes.GetNamedItem("value").Value & """;")

                        ItemCount += 1
                    Next
                    GroupCount += 1
                    ItemCount = 0
                Else

                    myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "] = new Array();")

                    ItemCount = 0
                    For Each childXmlNode As Xml.XmlNode In xmlnodex.SelectSingleNode("weights").ChildNodes
                        Dim stringline As String = "zoneWeight[" & GroupCount.ToString & "]" & "[" & ItemCount.ToString & "]" & " = """ & childXmlNode.Attributes.GetNamedItem("key").Value & "^" & childXmlNode.Attributes.GetNamedItem("value").Value & """;"
                        myWriter.WriteLine("zoneWeight[" & GroupCount.ToString & "]" & "[" & ItemCount.ToString & "]" & " = """ & childXmlNode.Attributes.GetNamedItem("key").Value & "^" & childXmlNode.Attributes.GetNamedItem("value").Value & """;")
                        ItemCount += 1
                    Next

                    GroupCount += 1
                    ItemCount = 0
                End If
            End If
        Next

        'close myWriter
        myWriter.Close()
    End Sub

    Friend Sub CreateCategoryJSFile(ByVal _shopPath As String, ByVal _products As ArrayList, ByVal _shXmlFile As String)
    End Sub

    'Get ThemeImageList
    Friend Function getThemeImages(ByVal _currentTheme As String) As ArrayList
        Dim themeImageList As New ArrayList
        Dim pick As String = ""
        For Each x As String In System.IO.Directory.GetFiles(Application.StartupPath & "\themes\" & _currentTheme & "\images")
            pick = x.ToLower
            If Not pick.EndsWith("jpg") Then
                If Not pick.EndsWith("gif") Then
                    If Not pick.EndsWith("png") Then
                        Continue For
                    End If
                End If
            End If
            themeImageList.Add(Application.StartupPath & "\themes\" & _currentTheme & "\images\" & IO.Path.GetFileName(x))
        Next
        Return themeImageList
    End Function


    ''' <summary>
    ''' Returns an empty string when breadcrumbs are switched off. Each step prepends, so the trail
    ''' reads home, then the outer categories, then this node, for example Home › Mugs › Blue Mug.
    ''' Link names use the same underscore and RemoveIllegalChars mapping as GetRealName.
    ''' </summary>
    Friend Function BreadCrumb(ByVal _prodNode As TreeNode) As String
        BreadCrumb = ""
        If Not GoApplication.ShopData.CurrentShopOptions.UseBreadCrumbs Then
            Return BreadCrumb
        End If

        Dim fileName As String
        Dim hTop As String
        Dim hTail As String
        Dim textString As String
        Dim FileNode As TreeNode
        Dim hSep As String = " " & GoApplication.ShopData.CurrentShopOptions.BreadCrumbSeparator & " "
        'Validate the seperator incase it contains a special htmlChar
        ValidateHTML(hSep)
        hTop = "<span class=""breadcrumb"">"
        hTail = "</span>"
        textString = _prodNode.Text
        fileName = textString.ToString.Replace(" ", "_") & ".htm"
        textString = ValidateString(textString)

        fileName = RemoveIllegalChars(fileName)
        BreadCrumb = hTop & "<a href=" & Chr(34) & fileName & Chr(34) & ">" & textString & "</a>" & hTail

        'Get liks for category above
        FileNode = _prodNode.Parent
        ' Walks up from the node's parent, putting each ancestor in front, until it reaches the
        ' node whose text is Shop Items. That node and any above it are not part of the trail.
        While FileNode.Text IsNot "Shop Items"

            textString = FileNode.Text
            fileName = textString.ToString.Replace(" ", "_") & ".htm"
            textString = ValidateString(textString)
            fileName = RemoveIllegalChars(fileName)
            BreadCrumb = hTop & "<a href=" & Chr(34) & fileName & Chr(34) & ">" & textString & "</a>" & hTail & hSep & BreadCrumb
            FileNode = FileNode.Parent
        End While

        'Add link to the home page
        textString = ValidateString(GoApplication.ShopData.CurrentShopOptions.HomePageName)
        fileName = "index.html"
        textString = ValidateString(textString)
        fileName = RemoveIllegalChars(fileName)
        BreadCrumb = hTop & "<a href=" & Chr(34) & fileName & Chr(34) & ">" & textString & "</a>" & hTail & hSep & BreadCrumb

        FileNode = FileNode.Parent
    End Function

    Friend Sub CreateSiteMaps(ByVal _webpath As String)
        ' lop through Sitemap URL ArrayList
        Dim iLine As String = ""
        Dim _turl As String
        _turl = shopData.webaddress
        If Not _turl.ToUpper.StartsWith("HTTP://") AndAlso Not _turl.ToUpper.StartsWith("HTTPS://") Then
            _turl = "HTTP://" & _turl
        End If
        If Not _turl.EndsWith("/") Then
            _turl = _turl & "/"
        End If
        ' TextWriter to create a file for pelradexs
        Dim sw As New IO.StreamWriter(_webpath & "\urllist.txt")
        For Each b As DictionaryEntry In _SitemapUrl
            ' Page keys get the underscore and RemoveIllegalChars mapping that GetRealName uses,
            ' so they match the published files. Image keys get images/ in front.
            iLine = RemoveIllegalChars(b.Key.ToString.Replace(" ", "_"))
            iLine = iLine.Replace("home.htm", "index.html")
            iLine = iLine.Replace(_webpath, "")
            sw.WriteLine(_turl & iLine)
        Next
        For Each b As DictionaryEntry In _ImageUrl
            iLine = "images/" & b.Key
            sw.WriteLine(_turl & iLine)
        Next
        sw.Close()
        'Xml file
        ' Creat xml Text writer object
        Dim xmlWriter As New System.Xml.XmlTextWriter(_webpath & "\sitemap.xml", Text.Encoding.UTF8)
        xmlWriter.Indentation = 4
        xmlWriter.Formatting = Xml.Formatting.Indented
        ' Write Header
        xmlWriter.WriteStartDocument()
        xmlWriter.WriteStartElement("urlset")
        xmlWriter.WriteAttributeString("xmlns", "http://www.google.com/schemas/sitemap/0.84")
        xmlWriter.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
        xmlWriter.WriteAttributeString("xsi:schemaLocation", "http://www.google.com/schemas/sitemap/0.84")
        ' For Web pages
        For Each b As DictionaryEntry In _SitemapUrl
            iLine = RemoveIllegalChars(b.Key.ToString.Replace(" ", "_"))
            iLine = iLine.Replace("home.htm", "index.html")
            iLine = iLine.Replace(_webpath, "")
            ' WriteRaw writes the URL without XML escaping. Every entry's lastmod is the time of
            ' this run, in UTC.
            xmlWriter.WriteStartElement("url")
            xmlWriter.WriteStartElement("loc")
            xmlWriter.WriteRaw(_turl & iLine)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("lastmod")
            xmlWriter.WriteRaw(GoogleDate(Now()))
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
        Next
        ' For Images
        For Each b As DictionaryEntry In _ImageUrl
            iLine = "images/" & b.Key
            xmlWriter.WriteStartElement("url")
            xmlWriter.WriteStartElement("loc")
            xmlWriter.WriteRaw(_turl & iLine)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("lastmod")
            xmlWriter.WriteRaw(GoogleDate(Now()))
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
        Next

        xmlWriter.WriteEndElement()
        xmlWriter.WriteEndDocument()
        xmlWriter.Flush()
        xmlWriter.Close()
        xmlWriter = Nothing

    End Sub
    ''' <summary>
    ''' Writes rss2.xml listing every product in _products, declaring the g: namespace used by the
    ''' quantity, id, price and image fields.
    ''' </summary>
    Friend Sub CreateFroogleFeed(ByVal _webpath As String, ByVal _products As ArrayList)

        Dim _turl As String
        _turl = shopData.webaddress
        If Not _turl.ToUpper.StartsWith("HTTP://") AndAlso Not _turl.ToUpper.StartsWith("HTTPS://") Then
            _turl = "HTTP://" & _turl
        End If
        If Not _turl.EndsWith("/") Then
            _turl = _turl & "/"
        End If
        'Creat xml Text writer object
        Dim xmlWriter As New System.Xml.XmlTextWriter(_webpath & "\rss2.xml", Text.Encoding.UTF8)

        xmlWriter.Indentation = 4
        xmlWriter.Formatting = Xml.Formatting.Indented
        '
        xmlWriter.WriteStartDocument()

        'base writer RSS nodes
        xmlWriter.WriteStartElement("rss")
        xmlWriter.WriteAttributeString("version", "2.0")
        xmlWriter.WriteAttributeString("xmlns:g", "http://base.google.com/ns/1.0")

        xmlWriter.WriteStartElement("channel")
        xmlWriter.WriteStartElement("title")
        xmlWriter.WriteRaw("Products")
        xmlWriter.WriteEndElement()
        xmlWriter.WriteStartElement("description")
        xmlWriter.WriteRaw("Product Bulk Upload")
        xmlWriter.WriteEndElement()
        xmlWriter.WriteStartElement("link")
        xmlWriter.WriteRaw(shopData.webaddress)
        xmlWriter.WriteEndElement()

        Dim prodName As String
        Dim pd As ProductData
        For Each prodName In _products
            ' Each entry is a product file path, loaded with the one-argument ProductData
            ' constructor. Title and description go through WriteValue, which escapes them; the
            ' other fields use WriteRaw and are written as they are.
            pd = New ProductData(prodName)

            xmlWriter.WriteStartElement("item")
            xmlWriter.WriteStartElement("title")
            xmlWriter.WriteValue(pd.GetName)

            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("description")
            xmlWriter.WriteValue(pd.GetDescription)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("g:quantity")
            xmlWriter.WriteRaw(pd.GetDefaultQauntity)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("g:id")
            xmlWriter.WriteRaw(pd.GetID)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("g:price")
            xmlWriter.WriteRaw(ShopHelper.Decimalise2Places(pd.GetPrice))
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("link")
            ' The link is the web address plus the display-name page file, taken from GetRealPath
            ' with its folder cut off by HTMLFILEONLY.
            xmlWriter.WriteRaw(_turl & HTMLFILEONLY(GetRealPath(_webpath & "\" & pd.GetFileName(False).Replace(".xml", ".htm"))))


            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("g:image_link")
            ' The image link passes the product's file name to GetThumbFile. Its _ImageUrl lookup
            ' meets the thumbnail entries that GenerateProductFile registered with that file name
            ' as their value.
            xmlWriter.WriteRaw(_turl & "images/" & GetThumbFile(_webpath, pd.GetFileName(False)))

            xmlWriter.WriteEndElement()
            ' End of item element
            xmlWriter.WriteEndElement()

        Next


        ' still more tidying up
        xmlWriter.WriteEndElement()


        xmlWriter.WriteEndElement()
        'cls ending tag
        xmlWriter.WriteEndDocument()

        xmlWriter.Flush()
        xmlWriter.Close()
        xmlWriter = Nothing
    End Sub


    ''' <summary>
    ''' Converts to UTC first, so the Z suffix in the pattern matches the time written.
    ''' </summary>
    Private Function GoogleDate(ByVal _date As Date) As String
        Return _date.ToUniversalTime.ToString("yyyy-MM-ddTHH:mm:ssZ")
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash, or the whole string when there is none.
    ''' </summary>
    Private Function HTMLFILEONLY(ByVal _filename As String) As String
        Return _filename.Remove(0, _filename.LastIndexOf("\") + 1)
    End Function

    Private Function GetThumbFile(ByVal _webpath As String, ByVal _filename As String) As String

        Dim _rvalue As String = _ImageUrl.ReturnKey(_filename)
        Select Case _rvalue
            Case Nothing
                Return (_ImageUrl.ReturnKey(_filename))
            Case Else
                Return (_ImageUrl.ReturnKey(_filename))
        End Select

    End Function
    'checkall strings
    Private Function CleanforXML(ByVal _string As String) As String
        ' The &nbsp; placeholder keeps that ampersand from being escaped. & is escaped before the
        ' symbol entities are added, so the new entities are not escaped twice: Tea & Cake&nbsp;£5
        ' becomes Tea &amp; Cake&nbsp;&pound;5.
        _string = _string.Replace("&nbsp;", "#SF3NBSP#")
        _string = _string.Replace("&", "&amp;")
        _string = _string.Replace("£", "&pound;")
        _string = _string.Replace("€", "&euro;")
        _string = _string.Replace("©", "&#169;")
        _string = _string.Replace("®", "&#174;")

        _string = _string.Replace("#SF3NBSP#", "&nbsp;")
        Return _string

    End Function

    ''' <summary>
    ''' Returns the text after ValidateHTML. Names and descriptions go through this before they are
    ''' inserted into pages.
    ''' </summary>
    Public Function ValidateString(ByVal _string As String) As String
        ValidateHTML(_string)
        Return _string
    End Function

    ''' <summary>
    ''' Net effect: listed named entities stay entities, the matching literal characters become
    ''' entities, every other &amp; becomes &amp;amp;, and less-than and greater-than signs become
    ''' &amp;lt; and &amp;gt;, except in the strong tags and &amp;nbsp;. Café 5 &amp; 6 gives
    ''' Caf&amp;eacute; 5 &amp;amp; 6. A second pass changes text again: &amp;amp; becomes
    ''' &amp;amp;amp;.
    ''' </summary>
    Private Sub ValidateHTML(ByRef _string As String)
        'Two Character Entities
        '''''''''''''''''''''''
        CheckString(_string, "&nbsp;", "#SF3NBSP#", False)
        CheckString(_string, "<strong>", "#SF3STRONGSTART", False)
        CheckString(_string, "</strong>", "#SF3STRONGEND", False)
        ' This step escapes every bare & in the string, including the & that opens an entity. The
        ' entity steps below then undo that for each listed name. Numeric entities and names not
        ' in the list stay escaped, so '&#169;' comes out as '&amp;#169;'.
        CheckString(_string, "&amp;", "&")
        CheckString(_string, "&Aacute;", "Á")
        CheckString(_string, "&aacute;", "á")
        CheckString(_string, "&Acirc;", "Â")
        CheckString(_string, "&acirc;", "â")
        CheckString(_string, "&acute;", "´")
        CheckString(_string, "&AElig;", "Æ")
        CheckString(_string, "&aelig;", "æ")
        CheckString(_string, "&Agrave;", "À")
        CheckString(_string, "&agrave;", "à")
        CheckString(_string, "&Aring;", "Å")
        CheckString(_string, "&aring;", "å")
        CheckString(_string, "&Atilde;", "Ã")
        CheckString(_string, "&atilde;", "ã")
        CheckString(_string, "&Auml;", "Ä")
        CheckString(_string, "&auml;", "ä")
        CheckString(_string, "&brvbar;", "¦")
        CheckString(_string, "&Ccedil;", "Ç")
        CheckString(_string, "&ccedil;", "ç")
        CheckString(_string, "&cedil;", "¸")
        CheckString(_string, "&cent;", "¢")
        CheckString(_string, "&copy;", "©")
        CheckString(_string, "&curren;", "¤")
        CheckString(_string, "&deg;", "°")
        CheckString(_string, "&divide;", "÷")
        CheckString(_string, "&Eacute;", "É")
        CheckString(_string, "&eacute;", "é")
        CheckString(_string, "&Ecirc;", "Ê")
        CheckString(_string, "&ecirc;", "ê")
        CheckString(_string, "&Egrave;", "È")
        CheckString(_string, "&egrave;", "è")
        CheckString(_string, "&ETH;", "Ð")
        CheckString(_string, "&eth;", "ð")
        CheckString(_string, "&Euml;", "Ë")
        CheckString(_string, "&euml;", "ë")
        CheckString(_string, "&euro;", "€")
        CheckString(_string, "&frac12;", "½")
        CheckString(_string, "&frac14;", "¼")
        CheckString(_string, "&frac34;", "¾")
        CheckString(_string, "&Iacute;", "Í")
        CheckString(_string, "&iacute;", "í")
        CheckString(_string, "&Icirc;", "Î")
        CheckString(_string, "&icirc;", "î")
        CheckString(_string, "&iexcl;", "¡")
        CheckString(_string, "&Igrave;", "Ì")
        CheckString(_string, "&igrave;", "ì")
        CheckString(_string, "&iquest;", "¿")
        CheckString(_string, "&Iuml;", "Ï")
        CheckString(_string, "&iuml;", "ï")
        CheckString(_string, "&laquo;", "«")
        CheckString(_string, "&macr;", "¯")
        CheckString(_string, "&micro;", "µ")
        CheckString(_string, "&middot;", "·")
        CheckString(_string, "&not;", "¬")
        CheckString(_string, "&Ntilde;", "Ñ")
        CheckString(_string, "&ntilde;", "ñ")
        CheckString(_string, "&Oacute;", "Ó")
        CheckString(_string, "&oacute;", "ó")
        CheckString(_string, "&Ocirc;", "Ô")
        CheckString(_string, "&ocirc;", "ô")
        CheckString(_string, "&Ograve;", "Ò")
        CheckString(_string, "&ograve;", "ò")
        CheckString(_string, "&ordf;", "ª")
        CheckString(_string, "&ordm;", "º")
        CheckString(_string, "&Oslash;", "Ø")
        CheckString(_string, "&oslash;", "ø")
        CheckString(_string, "&Otilde;", "Õ")
        CheckString(_string, "&otilde;", "õ")
        CheckString(_string, "&Ouml;", "Ö")
        CheckString(_string, "&ouml;", "ö")
        CheckString(_string, "&para;", "¶")
        CheckString(_string, "&plusmn;", "±")
        CheckString(_string, "&pound;", "£")
        CheckString(_string, "&raquo;", "»")
        CheckString(_string, "&reg;", "®")
        CheckString(_string, "&sect;", "§")
        CheckString(_string, "&shy;", ChrW(&HA0) & ChrW(&HAD) & ChrW(&HA0))
        CheckString(_string, "&sup1;", "¹")
        CheckString(_string, "&sup2;", "²")
        CheckString(_string, "&sup3;", "³")
        CheckString(_string, "&szlig;", "ß")
        CheckString(_string, "&THORN;", "Þ")
        CheckString(_string, "&thorn;", "þ")
        CheckString(_string, "&times;", "×")
        CheckString(_string, "&Uacute;", "Ú")
        CheckString(_string, "&uacute;", "ú")
        CheckString(_string, "&Ucirc;", "Û")
        CheckString(_string, "&ucirc;", "û")
        CheckString(_string, "&Ugrave;", "Ù")
        CheckString(_string, "&ugrave;", "ù")
        CheckString(_string, "&uml;", "¨")
        CheckString(_string, "&Uuml;", "Ü")
        CheckString(_string, "&uuml;", "ü")
        CheckString(_string, "&Yacute;", "Ý")
        CheckString(_string, "&yacute;", "ý")
        CheckString(_string, "&yen;", "¥")
        CheckString(_string, "&yuml;", "ÿ")
        CheckString(_string, "&gt;", ">")
        CheckString(_string, "&lt;", "<")
        ' The placeholders come back after the &gt; and &lt; steps have run. This is why <strong>
        ' and </strong> survive while every other tag in the text is shown as literal text.
        CheckString(_string, "#SF3NBSP#", "&nbsp;", False)
        CheckString(_string, "#SF3STRONGSTART", "<strong>", False)
        CheckString(_string, "#SF3STRONGEND", "</strong>", False)
    End Sub

    ''' <summary>
    ''' Short form with _reverse True, so the result always holds the entity form.
    ''' </summary>
    Private Sub CheckString(ByRef _string As String, ByVal _esccode As String, ByVal _norm As String)
        CheckString(_string, _esccode, _norm, True)
    End Sub

    ''' <summary>
    ''' With _reverse False, the pass only turns _esccode into _norm, which the placeholder steps
    ''' rely on. With True, the text ends up as _esccode whichever form it held: &amp;eacute;,
    ''' &amp;amp;eacute; and é all become &amp;eacute;.
    ''' </summary>
    Private Sub CheckString(ByRef _string As String, ByVal _esccode As String, ByVal _norm As String, ByVal _reverse As Boolean)

        If _esccode = "&amp;" Then
            _string = _string.Replace(_esccode, _norm)
            If _reverse Then
                _string = _string.Replace(_norm, _esccode)
            End If

        Else

            'Bugfix - stops the number of ampersands continuously being doubled up
            _string = _string.Replace(_esccode, _norm)
            ' This also folds the form left by the earlier &amp; step, for example '&amp;eacute;'.
            ' Without it that entity would stay escaped twice.
            _string = _string.Replace("&amp;" & _esccode.Substring(1), _norm)
            If _reverse Then
                _string = _string.Replace(_norm, _esccode)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Scales the whole image to exactly width by height, so the aspect ratio comes only from the
    ''' sizes passed in. It saves the result as JPEG at the shop's compression setting. The caller
    ''' keeps and disposes the source image.
    ''' </summary>
    Private Sub ExportThumbNailImage(ByRef _Origimage As Drawing.Image, ByVal szFileName As String, ByVal width As Integer, ByVal height As Integer)
        Dim bmpThumb As Drawing.Bitmap

        bmpThumb = New Drawing.Bitmap(_Origimage, width, height)

        SaveJPGWithCompressionSetting(bmpThumb, szFileName, shopData.CurrentShopOptions.JPEGCompression)
        bmpThumb.Dispose()

    End Sub

    ''' <summary>
    ''' The shop setting is passed as the JPEG Quality encoder parameter, which GDI+ reads on a
    ''' scale where lower numbers give smaller, lower-quality files.
    ''' </summary>
    Private Sub SaveJPGWithCompressionSetting(ByRef image As Drawing.Image, ByVal szFileName As String, ByVal lCompression As Long)


        Dim eps As New EncoderParameters(1)

        eps.Param(0) = New EncoderParameter(Encoder.Quality, lCompression)


        Dim ici As ImageCodecInfo

        ici = GetEncoderInfo("image/jpeg")


        image.Save(szFileName.Replace("\"c, IO.Path.DirectorySeparatorChar), ici, eps)
    End Sub

    ''' <summary>
    ''' Returns the first installed encoder whose MIME type matches; callers here ask for the JPEG
    ''' encoder.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo

        Dim j As Integer

        Dim encoders() As ImageCodecInfo

        encoders = ImageCodecInfo.GetImageEncoders()

        For j = 0 To encoders.Length

            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j

        Return Nothing


    End Function
End Class
End Namespace
