' Builds a static web shop from the loaded shop data into a "web" folder next to the shop's data
' folder. Publish owns one HTMLPublisher, which its constructor initialises, and PublishAll drives
' it. PublishAll prepares the folders and walks the item tree twice: first to register rename
' entries, then to generate category and product pages. It then writes the info, cart, checkout,
' index, search and category pages, swaps code names for real names inside the generated files,
' and copies scripts, styles and theme images. The products and doneItems lists are filled during
' the tree walk and read later by the script generators and the progress timer.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports LorraVik.Classes
Imports System.Threading
Namespace Publish

    Public Class PublishHelper

       
    End Class

    Friend Class Publish

        ''' <summary>
        ''' Created and initialised once in the constructor. Every generation, rename and URL-map
        ''' call in PublishAll goes through this instance, so its internal lists build up across the
        ''' whole run.
        ''' </summary>
        Dim publisher As HTMLPublisher
        ''' <summary>
        ''' Replaced by the constructor argument, so the empty-path instance exists only until
        ''' construction finishes.
        ''' </summary>
        Dim shopData As New ShopData("")
        Dim shopDatPath As String = ""
        Dim shopWebPath As String = ""
        ''' <summary>
        ''' Filled with product node tags by ProcessTreeNode. It must be populated before
        ''' CreateProductsJSFile, CreateCategoryJSFile and CreateFroogleFeed read it near the end of
        ''' PublishAll.
        ''' </summary>
        Dim products As New ArrayList
        Dim countTimer As System.Windows.Forms.Timer
        ''' <summary>
        ''' The progress window is owned by the main shop form. PublishAll shows it and, at the end,
        ''' closes it and sets it to Nothing.
        ''' </summary>
        Public infoForm As New LorraVik.Dialogs.InfoForm("Please Wait", "", GoApplication.Shopform)
        Dim doneItems As ArrayList

        ''' <summary>
        ''' Shows how many items were generated since the last tick, then starts a new list, so the
        ''' count is per interval rather than a running total.
        ''' </summary>
        Private Sub countTimer_Tick(ByVal sender As Object, ByVal args As EventArgs)
            infoForm.SetText("Done Items ", "" + doneItems.Count)
            doneItems = New ArrayList
        End Sub

        ''' <summary>
        ''' Init must run here, before PublishAll or ProcessTreeNodeFromShop uses the publisher.
        ''' </summary>
        Friend Sub New(ByVal _shopData As ShopData, ByVal _log As ListView)
            shopData = _shopData
            doneItems = New ArrayList

            publisher = New HTMLPublisher()

            ShopHelper.LogEntry("Initalising Publisher")
            ' Blocks the calling thread for half a second. PublishAll adds five more such pauses,
            ' so a full publish carries about three seconds of fixed delay.
            System.Threading.Thread.Sleep(500)
            publisher.Init(shopData)
            ShopHelper.LogEntry("Publish init complete")
        End Sub

        Friend Sub PublishAll()

            Dim startTime As DateTime = DateTime.Now

            countTimer = New System.Windows.Forms.Timer
            countTimer.Interval = 1000
            AddHandler countTimer.Tick, AddressOf countTimer_Tick

            infoForm.BringToFront()
            infoForm.Show()

            ShopHelper.LogEntry("Publish starting : " + startTime.ToLongDateString() + ", " + startTime.ToLongTimeString())
            ShopHelper.LogEntry("")

            Dim mainreader As StreamReader = Nothing
            Dim wr As StreamWriter = Nothing

            shopDatPath = shopData.GetFilePath()
            shopWebPath = shopData.GetFilePath()
            ' Drops the last path segment to reach the parent folder. For example,
            ' "C:\shops\a\data\" becomes "C:\shops\a\data" here, then "C:\shops\a\" on the next
            ' line, and finally "C:\shops\a\web".
            shopWebPath = shopWebPath.Substring(0, shopWebPath.LastIndexOf("\"))
            shopWebPath = shopWebPath.Substring(0, shopWebPath.LastIndexOf("\") + 1)
            shopWebPath += "web"

            Dim path As String

            ShopHelper.LogEntry("Setting dat path : " + shopDatPath)
            System.Threading.Thread.Sleep(500)
            ShopHelper.LogEntry("Setting shop web path : " + shopWebPath)
            System.Threading.Thread.Sleep(500)

            ShopHelper.LogEntry("Checking local folder structure")
            If Not Directory.Exists(shopWebPath) Then
                Directory.CreateDirectory(shopWebPath)
            End If

            If Not Directory.Exists(shopWebPath + "\common") Then
                Directory.CreateDirectory(shopWebPath + "\common")
            End If

            If Not Directory.Exists(shopWebPath + "\images") Then
                Directory.CreateDirectory(shopWebPath + "\images")
            End If

            ShopHelper.LogEntry("Deleting any files from previous build")

            ' Only top-level files in web and web\common are removed. The images folder is kept,
            ' and its files are overwritten later by copies with overwrite set to True.
            For Each path In Directory.GetFiles(shopWebPath)
                File.Delete(path)
            Next

            For Each path In Directory.GetFiles(shopWebPath + "\common")
                File.Delete(path)
            Next

            ' Processes pending window messages so the progress form and log can repaint during
            ' this long run on the UI thread.
            Application.DoEvents()

            ShopHelper.LogEntry("Creating Publisher object")
            System.Threading.Thread.Sleep(500)

            ShopHelper.LogEntry("Preparing to generate category and product files")
            System.Threading.Thread.Sleep(500)

            ShopHelper.LogEntry("Generating category and product files")
            System.Threading.Thread.Sleep(500)

            ' First pass: registers every category and product in the rename list before
            ' UpdateLinks. Pages generated in the second pass can then refer to each other by
            ' their final names.
            For Each childNode As TreeNode In ShopHelper.getRefToItemsNode().Nodes
                Me.GenerateRenameList(childNode)
            Next

            publisher.UpdateLinks()
            ' Second pass: generates the pages and fills products and doneItems.
            For Each childNode As TreeNode In ShopHelper.getRefToItemsNode().Nodes
                ProcessTreeNode(childNode)
            Next

            ShopHelper.LogEntry("Completed categories and products")

            ShopHelper.LogEntry("Generating Info Pages")

            Dim infodat As String

            For Each infoPage As String In shopData.GetInfoPages()
                ' "home", "left" and "right" get no page of their own, and "index.html" is skipped
                ' as well. Spaces become underscores in both the .info source name and the .htm
                ' output name, so "About Us" reads "About_Us.info" and writes "About_Us.htm".
                If Not infoPage.Equals("home") And Not infoPage.Equals("left") And Not infoPage.Equals("right") Then
                    ShopHelper.LogEntry("Generating Info Page " + infoPage)

                    If Not infoPage.Equals("index.html") Then
                        ShopHelper.LogEntry("Creating info page " + shopWebPath + infoPage + ".htm")
                        mainreader = New StreamReader(shopDatPath + infoPage.Replace(" ", "_") + ".info")
                        infodat = mainreader.ReadToEnd()

                        mainreader.Close()
                        publisher.GenerateInfoPage(shopWebPath + "\" + infoPage.Replace(" ", "_") + ".htm", shopData, infoPage, infodat)

                        publisher.AddtoURLMap(infoPage.Replace(" ", "_") + ".htm", infoPage)


                    End If

                End If


            Next


            ShopHelper.LogEntry("Creating cart")
            publisher.GenerateCart(shopWebPath, shopData)
            ShopHelper.LogEntry("Creating checkout")
            publisher.GenerateCheckout(shopWebPath, shopData)
            ShopHelper.LogEntry("Creating index files")
            publisher.GenerateIndexFile(shopWebPath, shopData)
            ShopHelper.LogEntry("Creating search")
            publisher.GenerateSearch(shopWebPath, shopData)
            ShopHelper.LogEntry("Creating category list")
            publisher.GenerateCategoryList(shopWebPath, shopData)

            ShopHelper.LogEntry("Parsing out code names with actual names")

            Dim searchName As String = ""
            Dim fileText As String = ""
            Dim replacementName As String = ""
            Dim productspath As String = shopWebPath + "index.html"
            Dim outstrRename As String = ""


            publisher.AddRenameItem(shopWebPath + "\index.html", "index")
            publisher.AddRenameItem(shopWebPath + "\cart.htm", "cart")

            For Each node As TreeNode In ShopHelper.getRefToInfoNode().Nodes
                Dim pathvar As String = ""
                pathvar = node.Tag.ToString()
                ' Turns a tag such as "...\Contact Us.info" into shopWebPath + "\Contact_Us.htm"
                ' and maps it to the node's display text.
                pathvar = pathvar.Remove(0, pathvar.LastIndexOf("\") + 1)
                pathvar = pathvar.Replace(" ", "_").Replace(".info", ".htm")
                pathvar = shopWebPath + "\" + pathvar
                publisher.AddRenameItem(pathvar, node.Text)
            Next

            For Each path In Directory.GetFiles(shopWebPath)
                ' Only files whose full path is a key in the rename map are rewritten. Because the
                ' path matched a key, outstrRename is set by the loop below.
                If publisher.GetRenameItems().Contains(path) Then

                    mainreader = New StreamReader(path)
                    fileText = mainreader.ReadToEnd()
                    mainreader.Close()

                    For Each DE As DictionaryEntry In publisher.GetRenameItems()
                        searchName = DE.Key.ToString()


                        If searchName.Equals(path) Then
                            outstrRename = DE.Value.ToString().Replace(" ", "_")
                        End If

                        ' Each key is reduced to its bare file name without ".htm" and then
                        ' replaced everywhere in the text. For example, a key "...\pr5.htm" with
                        ' value "Red Hat" turns every "pr5" into "Red_Hat". The index entry
                        ' reduces to "index.html" and maps back to "index.html", so it stays
                        ' unchanged.
                        searchName = searchName.Remove(0, searchName.LastIndexOf("\") + 1)
                        If searchName.EndsWith(".htm") Then
                            searchName = searchName.Substring(0, searchName.Length - 4)
                        End If
                        replacementName = DE.Value.ToString().Replace(" ", "_")

                        'hack on our replacementName so it is index.html!
                        ShopHelper.LogEntry("Publish.Publish. Changing any home.htm to index.html")
                        replacementName = replacementName.Replace("home.htm", "index.html")
                        replacementName = replacementName.Replace("index", "index.html")
                        fileText = fileText.Replace(searchName, replacementName)
                    Next

                    ' The old file is deleted and the text written under the display name. An
                    ' exception from the delete or the write is swallowed, and the loop moves on
                    ' to the next file.
                    Try
                        Dim newFileName As String = path
                        File.Delete(path)

                        ' A file ending in "index.html" keeps the ".html" extension; every other
                        ' renamed file gets ".htm".
                        If newFileName.EndsWith("index.html") Then
                            newFileName = shopWebPath + "\" + outstrRename + ".html"
                        Else
                            newFileName = shopWebPath + "\" + outstrRename + ".htm"
                        End If

                        wr = New StreamWriter(newFileName)
                        wr.WriteLine(fileText)
                        wr.Close()
                    Catch Exc As Exception
                    End Try

                End If
            Next
            ShopHelper.LogEntry("Creating scripting files to handle the cart/checkout")
            publisher.CreateProductsJSFile(shopWebPath, products, shopData.GetFileName(True))
            publisher.CreateCategoryJSFile(shopWebPath, products, shopData.GetFileName(True))

            File.Copy(Application.StartupPath + "\config\js\jse_search.js", shopWebPath + "\common\jse_search.js", True)

            File.Copy(Application.StartupPath + "\config\js\language-en.js", shopWebPath + "\common\language-en.js", True)

            ' sfcart.js is a template. Each #NOP.*# placeholder is filled from the current shop
            ' options, and the decimal and group separators come from the current thread culture.
            mainreader = New StreamReader(Application.StartupPath + "\config\js\sfcart.js")
            fileText = mainreader.ReadToEnd()
            mainreader.Close()
            Dim currencyCode As String = publisher.GetCurrencyCode
            wr = New StreamWriter(shopWebPath + "\common\sfcart.js")
            fileText = fileText.Replace("#NOP.EMPTYCART#", GoApplication.ShopData.CurrentShopOptions.EmptyCartPrompt)
            fileText = fileText.Replace("#NOP.DISPLAYNOTICE#", GoApplication.ShopData.CurrentShopOptions.NOPBool(GoApplication.ShopData.CurrentShopOptions.DisplayNotice))
            fileText = fileText.Replace("#NOP.DISPLAYSHIPPINGROW#", GoApplication.ShopData.CurrentShopOptions.NOPBool(GoApplication.ShopData.CurrentShopOptions.DisplayShippingRow))
            fileText = fileText.Replace("#NOP.DISPLAYTAXEXEMPT#", GoApplication.ShopData.CurrentShopOptions.NOPBool(GoApplication.ShopData.CurrentShopOptions.DisplayTaxExempt))
            fileText = fileText.Replace("#NOP.DISPLAYTAXROW#", GoApplication.ShopData.CurrentShopOptions.NOPBool(GoApplication.ShopData.CurrentShopOptions.DisplayTaxRow))
            fileText = fileText.Replace("#NOP.MINIMUMORDER#", GoApplication.ShopData.CurrentShopOptions.GXDec(GoApplication.ShopData.CurrentShopOptions.MinimumOrder))
            fileText = fileText.Replace("#NOP.MINIMUMORDERPROMPT#", GoApplication.ShopData.CurrentShopOptions.MinimumOrderPrompt)
            fileText = fileText.Replace("#NOP.JUMPTOCART#", GoApplication.ShopData.CurrentShopOptions.NOPBool(GoApplication.ShopData.CurrentShopOptions.JumpToCart))
            fileText = fileText.Replace("#NOP.RELOADPAGE#", GoApplication.ShopData.CurrentShopOptions.NOPBool(GoApplication.ShopData.CurrentShopOptions.ReloadPage))
            fileText = fileText.Replace("#NOP.DECIMALPLACE#", Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            fileText = fileText.Replace("#NOP.CURRENCYSEPERATOR#", Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator)
            ' The alert placeholders take their RGB values from AlertBlack, and the error
            ' placeholders below take theirs from AlertRed.
            fileText = fileText.Replace("#NOP.ALERTRED#", GoApplication.ShopData.CurrentShopOptions.GXDec0(GoApplication.ShopData.CurrentShopOptions.AlertBlack.R))

            fileText = fileText.Replace("#NOP.ALERTGREEN#", GoApplication.ShopData.CurrentShopOptions.GXDec0(GoApplication.ShopData.CurrentShopOptions.AlertBlack.G))
            fileText = fileText.Replace("#NOP.ALERTBLUE#", GoApplication.ShopData.CurrentShopOptions.GXDec0(GoApplication.ShopData.CurrentShopOptions.AlertBlack.B))

            fileText = fileText.Replace("#NOP.ERRORRED#", GoApplication.ShopData.CurrentShopOptions.GXDec0(GoApplication.ShopData.CurrentShopOptions.AlertRed.R))
            fileText = fileText.Replace("#NOP.ERRORGREEN#", GoApplication.ShopData.CurrentShopOptions.GXDec0(GoApplication.ShopData.CurrentShopOptions.AlertRed.G))
            fileText = fileText.Replace("#NOP.ERRORBLUE#", GoApplication.ShopData.CurrentShopOptions.GXDec0(GoApplication.ShopData.CurrentShopOptions.AlertRed.B))
            ' Every "$" left in the script, not just the placeholders, is replaced by the currency
            ' code.
            wr.WriteLine(fileText.Replace("$", publisher.GetCurrencyCode))
            wr.Close()

            File.Copy(Application.StartupPath + "\config\js\pelradex_core.js", shopWebPath + "\common\pelradex_core.js", True)

            Dim cssPath As String = Application.StartupPath + "\themes\" + shopData.GetTheme() + "\sitestyle.css"

            ShopHelper.LogEntry("Setting style to " + shopData.GetTheme())
            File.Copy(cssPath, shopWebPath + "\common\sitestyle.css", True)

            ' this foregin function grabs all images out of the theme folder..
            Dim images As ArrayList = publisher.getThemeImages(shopData.GetTheme())

            For Each imageFile As String In images
                Dim noPathImage As String = imageFile.Remove(0, imageFile.LastIndexOf("\") + 1)
                ' Files whose names already start with "thumb" are skipped, so thumbnails made by
                ' earlier runs are not thumbnailed again.
                If noPathImage.Substring(0, 5) <> "thumb" Then
                    Dim imgPath As String = noPathImage
                    If File.Exists(imageFile) Then
                        ' The thumbnail is written beside the source in the theme folder as a
                        ' 64x64 JPEG. For example, "...\logo.gif" yields "...\thumblogo.jpg",
                        ' which is then copied to web\images as "thumblogo.gif", keeping the
                        ' source file's name.
                        Dim thumbPath As String = imageFile.Substring(0, imageFile.LastIndexOf("\") + 1) + "thumb"
                        thumbPath = thumbPath + imageFile.Remove(0, imageFile.LastIndexOf("\") + 1)
                        If thumbPath.EndsWith(".gif") OrElse thumbPath.EndsWith(".png") Then
                            thumbPath = thumbPath.Substring(0, thumbPath.Length - 3)
                            thumbPath = thumbPath + "jpg"
                        End If
                        Dim originalImage As Image = Image.FromFile(imageFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
                        Dim thumbnailedImage As Image = originalImage.GetThumbnailImage(64, 64, New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback), IntPtr.Zero)
                        thumbnailedImage.Save(thumbPath.Replace("\"c, IO.Path.DirectorySeparatorChar), ImageFormat.Jpeg)
                        If File.Exists(thumbPath) Then
                            File.Copy((thumbPath), (shopWebPath + "\images\thumb") + imgPath, True)
                            ShopHelper.LogEntry("Copying thumb image thumb" + imageFile.Remove(0, imageFile.LastIndexOf("\") + 1))
                        End If
                        ShopHelper.LogEntry("Copying image " + imageFile.Remove(0, imageFile.LastIndexOf("\") + 1))
                        File.Copy((imageFile), (shopWebPath + "\images\") + imgPath, True)
                    End If
                End If
            Next

            publisher.DumpImages()

            For Each DE As DictionaryEntry In publisher.GetThemeError()
                ShopHelper.LogEntry(DE.Key)
            Next

            publisher.CreateSiteMaps(shopWebPath)
            publisher.CreateFroogleFeed(shopWebPath, products)

            ShopHelper.LogEntry("")
            ShopHelper.LogEntry("Publish ending")
            ShopHelper.LogEntry("")
            Dim endTime As DateTime = DateTime.Now
            ShopHelper.LogEntry("Ended : " + endTime.ToLongDateString() + " " + endTime.ToLongTimeString())
            Dim timeTaken As TimeSpan = endTime.Subtract(startTime)
            ' Only the Minutes and Seconds components are shown. A run of 1 h 2 min 3 s prints "2
            ' minutes 3 seconds".
            ShopHelper.LogEntry("Time taken = " + timeTaken.Minutes.ToString() + " minutes " + timeTaken.Seconds.ToString() + " seconds")
            ShopHelper.LogEntry("")

            ' Inlines the stylesheet into index.html by replacing the exact link tag. If the
            ' generated markup differs in any character, the file is rewritten unchanged.
            Dim indexIn As New StreamReader(shopWebPath + "\index.html")
            Dim cssIn As New StreamReader(shopWebPath + "\common\sitestyle.css")
            Dim strIn As String = indexIn.ReadToEnd()
            Dim styleOut As String = "<style type=""text/css"">" + Chr(13) + Chr(10) + "<!--" + Chr(13) + Chr(10) + cssIn.ReadToEnd() + Chr(13) + Chr(10) + "//-->" + Chr(13) + Chr(10) + "</style>"

            indexIn.Close()
            cssIn.Close()

            strIn = strIn.Replace("<link href=""common/sitestyle.css"" rel=""stylesheet"" type=""text/css"" />", styleOut)
            Dim indexOut As New StreamWriter(shopWebPath + "\index.html")
            indexOut.WriteLine(strIn)
            indexOut.Close()

            ShopHelper.LogEntry("Backing Up Data to Web.....")

            GoApplication.Shopform.NewPublishArchive()

            ' After this, infoForm is Nothing, so calling PublishAll a second time on the same
            ' instance would fail at BringToFront.
            infoForm.Close()
            infoForm = Nothing

        End Sub

        ''' <summary>
        ''' Saves the image as JPEG using the given quality value, found through the MIME-type
        ''' lookup below.
        ''' </summary>
        Private Sub SaveJPGWithCompressionSetting(ByVal image As Image, ByVal szFileName As String, ByVal lCompression As Long)
            Dim eps As EncoderParameters = New EncoderParameters(1)
            eps.Param(0) = New EncoderParameter(Encoder.Quality, lCompression)
            Dim ici As ImageCodecInfo = GetEncoderInfo("image/jpeg")
            image.Save(szFileName, ici, eps)
        End Sub

        ''' <summary>
        ''' Scans the installed GDI+ encoders for the first one whose MIME type matches and returns
        ''' it; otherwise it returns Nothing.
        ''' </summary>
        Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
            Dim j As Integer
            Dim encoders As ImageCodecInfo()
            encoders = ImageCodecInfo.GetImageEncoders()
            j = 0
            While j < encoders.Length + 1
                If encoders(j).MimeType = mimeType Then
                    Return encoders(j)
                End If
                j += 1
            End While
            Return Nothing
        End Function

        ''' <summary>
        ''' The abort delegate that Image.GetThumbnailImage requires; it always returns True.
        ''' </summary>
        Function ThumbnailCallback() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Post-order walk: children are generated before their parent. A node's type comes from
        ''' the file name in its tag: "ca" marks a category, "pr" a product, and anything else is
        ''' skipped. Only products are added to the products list.
        ''' </summary>
        Friend Sub ProcessTreeNode(ByVal _inNode As TreeNode)
            Dim strInString As String
            Dim name As String = _inNode.Text()
            Dim tag As String = _inNode.Tag.ToString()

            For Each Child As TreeNode In _inNode.Nodes
                ProcessTreeNode(Child)
            Next
            strInString = _inNode.Tag.ToString()
            If strInString.Remove(0, strInString.LastIndexOf("\") + 1).StartsWith("ca") Then
                doneItems.Add("item")
                publisher.GenerateCategoryFile(shopData, _inNode)
            ElseIf strInString.Remove(0, strInString.LastIndexOf("\") + 1).StartsWith("pr") Then
                doneItems.Add("item")
                products.Add(_inNode.Tag.ToString())
                ShopHelper.LogEntry("Creating product " + _inNode.Text)
                publisher.GenerateProductFile(shopWebPath, shopData, _inNode)
            End If

        End Sub

        ''' <summary>
        ''' Regenerates one subtree on its own, deriving paths from the global shop data in the same
        ''' way as PublishAll. CreateDirectory makes sure the output folders exist, and no earlier
        ''' files are deleted.
        ''' </summary>
        Friend Sub ProcessTreeNodeFromShop(ByVal _inNode As TreeNode)

            shopDatPath = GoApplication.ShopData.GetFilePath()
            shopWebPath = GoApplication.ShopData.GetFilePath()
            shopWebPath = shopWebPath.Substring(0, shopWebPath.LastIndexOf("\"))
            shopWebPath = shopWebPath.Substring(0, shopWebPath.LastIndexOf("\") + 1)
            shopWebPath += "web"
            Directory.CreateDirectory(shopWebPath + "\common")
            Directory.CreateDirectory(shopWebPath + "\images")

            Me.ProcessTreeNode(_inNode)

        End Sub

        Friend Sub AddProductRename(ByVal _node As TreeNode)
            publisher.Add_Rename_List_ProductFile(_node)
        End Sub

        Friend Sub AddCategoryRename(ByVal _node As TreeNode)
            publisher.Add_Rename_List_CategoryFileName(_node)
        End Sub

        ''' <summary>
        ''' Uses the same post-order walk and "ca"/"pr" tag test as ProcessTreeNode, but only
        ''' registers rename entries.
        ''' </summary>
        Sub GenerateRenameList(ByVal _innode As TreeNode)
            Dim strNodeTag As String
            Dim name As String = _innode.Text()
            Dim tag As String = _innode.Tag.ToString()
            For Each Child As TreeNode In _innode.Nodes
                GenerateRenameList(Child)
            Next
            strNodeTag = _innode.Tag.ToString()

            If strNodeTag.Remove(0, strNodeTag.LastIndexOf("\") + 1).StartsWith("ca") Then
                publisher.Add_Rename_List_CategoryFileName(_innode)
            ElseIf strNodeTag.Remove(0, strNodeTag.LastIndexOf("\") + 1).StartsWith("pr") Then
                publisher.Add_Rename_List_ProductFile(_innode)
            End If
        End Sub

    End Class

End Namespace
