' Exercises the shop program's publishing end to end through its real ShopForm: a two-product shop
' is built on disk, published by clicking the form's buttons, and the web folder's pages,
' thumbnails, stylesheet, scripts and sitemap are checked. A second test starts a local Python FTP
' server on a free port, fills the FTP tab and drives PublishForm's upload, rename, delete and
' new-folder commands through nested Answer handlers. It then inspects the server's folder and the
' saved shop file. OpenShop and CloseShop bracket each test that opens the form. The last tests
' check the rename list and the image-path parser, the parser under a timeout.
Imports LorraVik
Imports LorraVik.Classes

''' <summary>J12 publish, republish and preview; J13 FTP settings and PublishForm against a local server.</summary>
<Collection("ShopForm")>
Public Class PublishTests

    ' The program has one main window for its run: an earlier test's disposed window must not stay in
    ' GoApplication.Shopform, where LoadShop would start its timer.
    Private Shared Function OpenShop(ByVal file As String) As ShopForm
        GoApplication.Shopform = Nothing
        Return OpenShopForm(file)
    End Function

    Private Shared Sub CloseShop()
        CloseShopForm()
        ' Cleared after closing too, so the closed window is not left registered when the next
        ' test starts.
        GoApplication.Shopform = Nothing
    End Sub

    ''' <summary>
    ''' A shop with the category "Green Teas" holding "Sencha Fine" at 4.75 with a PNG image (also picture 2) picked as a file
    ''' of this host (as the product editor stores it), and "Genmaicha" at 3.20 with no image, related to Sencha Fine.
    ''' </summary>
    Private Function SmallShop() As String
        Dim file As String = NewShop("Tea Shop")
        ' Keeps everything up to and including the last backslash, so category, product and image
        ' files are written beside the shop file.
        Dim dat As String = file.Substring(0, file.LastIndexOf("\") + 1)
        Dim shop As New ShopData(file)
        ' The category file name comes from the key handed out by the ShopData opened on the new
        ' shop.
        Dim cat As String = dat & shop.GetNextCategoryKey() & ".xml"
        CategoryData.Create(file, cat, "Green Teas")
        Dim ids As New ArrayList
        For Each name As String In {"Sencha Fine", "Genmaicha"}
            Dim prod As String = dat & shop.GetNextProductKey() & ".xml"
            ProductData.Create(prod, name, cat)
            Dim p As New ProductData(prod)
            ' ids is still empty on the first pass, so Sencha Fine gets 4.75 and Genmaicha gets
            ' 3.20; its count doubles as the loop index.
            p.SetPrice(If(ids.Count = 0, 4.75D, 3.2D))
            If ids.Count = 0 Then
                ' Forward slashes give the Unix-style path that is stored as the product image;
                ' the 40 by 20 size reappears as width and height on the product page.
                Dim image As String = (dat & "images\sencha.png").Replace("\"c, "/"c)
                Using bmp As New Drawing.Bitmap(40, 20)
                    bmp.Save(image, Drawing.Imaging.ImageFormat.Png)
                End Using
                p.SetImage(image)
                p.Picture2 = image
            Else
                ' The related product is named by its file, the first product's ID plus ".xml";
                ' this puts Sencha Fine's thumbnail link on Genmaicha's page.
                p.RelatedProduct1 = ids(0) & ".xml"
            End If
            p.Save()
            ' IDs are kept in creation order, so the category lists Sencha Fine before Genmaicha.
            ids.Add(p.GetID())
        Next
        Dim c As New CategoryData(cat)
        c.SetProducts(ids)
        c.Save()
        Return file
    End Function

    ''' <summary>Publish tab, "Publish" button, as a user does; returns the web folder.</summary>
    Private Function Publish(ByVal form As ShopForm, ByVal file As String) As String
        form.DockPublish2.PerformClick()
        form.Button_Generate.PerformClick()
        ' The web folder is the sibling of dat: the path before the last "\dat\" with "\web\"
        ' appended.
        Return file.Substring(0, file.LastIndexOf("\dat\")) & "\web\"
    End Function

    <Fact>
    Public Sub PublishWritesTheSiteRepublishesANodeAndPreviews()
        Dim file As String = SmallShop()
        ' A secure web address and a secure menu link keep their scheme.
        Dim sd As New ShopData(file)
        sd.webaddress = "https://tea.example"
        sd.GetLinks.Add("Blog", "https://blog.example/")
        ' Saved before the form opens, so the form loads these addresses with the shop.
        sd.Save(False)
        Dim form As ShopForm = OpenShop(file)
        Try
            ' An editor's Publish before the first full publish makes the web folders it writes to.
            Modals(Sub() form.PublishTreeNode(ShopHelper.getRefToItemsNode().Nodes(0)))
            ' Nodes(0) of the items tree is the category; its page must already exist after that
            ' single-node publish, before the full one.
            Assert.True(IO.File.Exists(file.Substring(0, file.LastIndexOf("\dat\")) & "\web\Green_Teas.htm"))
            Dim web As String = Publish(form, file)
            Dim category As String = IO.File.ReadAllText(web & "Green_Teas.htm")
            Assert.Contains("<a href=""Sencha_Fine.htm"">Sencha Fine</a>", category)
            Assert.Contains("4.75</td>", category)
            Assert.Contains("<a href=""Genmaicha.htm"">Genmaicha</a>", category)
            Assert.Contains("3.20</td>", category)
            ' The PNG's thumbnail is JPEG data under a .jpg name, as the listing says; no image: the theme's.
            Assert.Contains("images/thumbsencha.jpg", category)
            Assert.Contains("images/thumbnoimage.jpg", category)
            ' Read little-endian, &HD8FF is the bytes FF D8, the JPEG start-of-image marker, so
            ' the thumbnail really is JPEG data.
            Assert.Equal(&HD8FF, BitConverter.ToUInt16(IO.File.ReadAllBytes(web & "images\thumbsencha.jpg"), 0))
            Assert.Contains("<a href=""Sencha_Fine.htm""><img src=""images/thumbsencha.jpg""", IO.File.ReadAllText(web & "Genmaicha.htm"))
            Dim product As String = IO.File.ReadAllText(web & "Sencha_Fine.htm")
            Assert.Contains("<h1>Sencha Fine</h1>", product)
            Assert.Contains("<p><img src=""images/sencha.png"" width=""40"" height=""20""", product) ' picture 2
            Assert.Contains("4.75</p>", product)
            Dim css As String = IO.File.ReadAllText(StartupFolder & "\themes\Blue grad fluid theme\sitestyle.css")
            ' The theme's stylesheet is copied unchanged into common\, and its full text is also
            ' expected inside index.html.
            Assert.Equal(css, IO.File.ReadAllText(web & "common\sitestyle.css"))
            Dim index As String = IO.File.ReadAllText(web & "index.html")
            Assert.Contains("<a href=""Green_Teas.htm"">Green Teas</a>", index)
            Assert.Contains(css, index)
            Assert.Contains("<a href=""https://blog.example/"">Blog</a>", index)
            Assert.Contains("<loc>https://tea.example/index.html</loc>", IO.File.ReadAllText(web & "sitemap.xml"))
            For Each name As String In {"cart.htm", "checkout.htm", "search.htm", "about.htm", "products.js", "common\sfcart.js",
                                        "images\screenshot.jpg", "sitemap.xml", "rss2.xml", "Tea Shop.SF4"}
                Assert.True(IO.File.Exists(web & name), name)
            Next
            ' The caret follows the product name in the products.js data.
            Assert.Contains("Sencha Fine^", IO.File.ReadAllText(web & "products.js"))
            Assert.Contains("new zone(""Please Select"",""0"",0,"" "",0,0,0,0,0,0,0,""none"")", IO.File.ReadAllText(web & "products.js"))
            Assert.Contains("<A HREF=""Green_Teas.htm"">Green Teas</a>", IO.File.ReadAllText(web & "categorylist.htm"))
            Assert.Contains(form.list_log.Items.Cast(Of ListViewItem), Function(i) i.Text.EndsWith("Publish ending"))

            ' Preview hands web\index.html to Mono's help viewer (MONO_HELP_VIEWER); "touch" as the viewer shows which file.
            Assert.True(form.ButtonPreview.Enabled)
            ' Setting the date back to 2000 means any later write time proves the viewer was run
            ' on this file.
            IO.File.SetLastWriteTime(web & "index.html", #1/1/2000#)
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "/usr/bin/touch")
            form.ButtonPreview.PerformClick()
            ' The viewer runs as a separate process, so the test polls for the new time instead of
            ' checking once.
            WaitFor(Function() IO.File.GetLastWriteTime(web & "index.html").Year > 2000)

            ' The editors' Republish: one product page again.
            IO.File.Delete(web & "Sencha_Fine.htm")
            ' The category's first child is Sencha Fine; its page was deleted first, so this call
            ' alone must write it again.
            form.PublishTreeNode(ShopHelper.getRefToItemsNode().Nodes(0).Nodes(0))
            Assert.Contains("4.75</p>", IO.File.ReadAllText(web & "Sencha_Fine.htm"))
        Finally
            ' Cleared in Finally so later tests never run touch as the viewer.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub FtpTabSavesSettingsAndPublishFormUploadsRenamesDeletesAndMakesFolders()
        ' A fresh GUID folder under temp keeps each run's FTP root separate.
        Dim root As String = Path.Combine(Path.GetTempPath(), "ftp" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "shop"))
        ' The port comes from the OS and is released before the server binds it.
        Dim port As Integer = FreePort()
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3",
            "-m pyftpdlib -i 127.0.0.1 -p " & port & " -u shopuser -P ""s3cret pw"" -w -d " & root) With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine() ' its log is read and dropped, so a full pipe never stops it
        Dim file As String = SmallShop()
        Dim form As ShopForm = OpenShop(file)
        Try
            ' The server needs time to start; this waits until a TCP connect succeeds.
            WaitFor(Function() Listening(port))
            ' The web folder is produced first so PublishForm has local files to list and upload.
            Publish(form, file)
            form.DockFTP.PerformClick()
            form.textBoxFTPHostname.Text = "127.0.0.1"
            form.up_down_ftpPort.Value = port
            form.textBoxFTPUsername.Text = "shopuser"
            form.textboxFTPPwd.Text = "s3cret pw"
            form.textboxFTPChangePath.Text = "shop"
            form.checkFTPPasv.Checked = True
            ' The handler receives the dialog the upload button opens; inner Answer calls wrap
            ' clicks that raise dialogs of their own.
            Answer(DialogResult.Cancel, Sub() form.ButtonUpload.PerformClick(),
                   Sub(dialog)
                       Dim pf As PublishForm = DirectCast(dialog, PublishForm)
                       Assert.Contains(pf.list_view_local.Items.Cast(Of ListViewItem), Function(i) i.Text = "index.html")
                       Answer(DialogResult.OK, Sub() pf.ButtonConnect.PerformClick())
                       Answer(DialogResult.OK, Sub() pf.Buttonupload.PerformClick())
                       Assert.Contains(pf.list_view_remote.Items.Cast(Of ListViewItem), Function(i) i.Text = "Green_Teas.htm")

                       ' Rename opens the label editor on the selected item and TypeLabel commits
                       ' the new name; the server folder is checked for it afterwards.
                       Remote(pf, "about.htm").Selected = True
                       pf.RenameToolStripMenuItem.PerformClick()
                       TypeLabel(pf, "about-us.htm")
                       pf.list_view_remote.SelectedItems.Clear()
                       Remote(pf, "help.htm").Selected = True
                       ' Yes confirms the delete, and the item must then be gone from the remote
                       ' list.
                       Answer(DialogResult.Yes, Sub() pf.DeleteToolStripMenuItem.PerformClick())
                       Assert.Null(Remote(pf, "help.htm"))
                       ' The new folder's label editor opens; typing its name raises a dialog
                       ' answered OK.
                       pf.FolderToolStripMenuItem.PerformClick()
                       Answer(DialogResult.OK, Sub() TypeLabel(pf, "extra"))
                       ' Opening a remote folder leaves the local list where it was: no Back above the web folder.
                       pf.list_view_remote.SelectedItems.Clear()
                       Remote(pf, "images").Selected = True
                       ' OnDoubleClick is protected on Control, so it is invoked by reflection to
                       ' open the images folder as a user's double-click would.
                       Answer(DialogResult.OK, Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pf.list_view_remote, {EventArgs.Empty}))
                       Assert.False(pf.Button_up_local.Enabled)
                   End Sub)
            Dim site As String = Path.Combine(root, "shop")
            For Each name As String In {"index.html", "Green_Teas.htm", "Sencha_Fine.htm", "common/sitestyle.css", "images/thumbsencha.jpg", "about-us.htm"}
                Assert.True(IO.File.Exists(Path.Combine(site, name)), name)
            Next
            Assert.False(IO.File.Exists(Path.Combine(site, "about.htm")))
            Assert.False(IO.File.Exists(Path.Combine(site, "help.htm")))
            Assert.True(Directory.Exists(Path.Combine(site, "extra")))

            ' The settings are in the shop file, the password encrypted, and read back.
            Dim stored As String = PelradexLibrary.Classes.GetXml.GetXmlNodeValue(file, "/shop/ftp/password")
            Assert.NotEqual("s3cret pw", stored)
            Assert.Equal("s3cret pw", GoEncrypton.DecryptPassword(stored))
            Dim again As New ShopData(file)
            ' Host and port are joined into one string so a single assertion covers both.
            Assert.Equal("127.0.0.1|" & port, again.GetFTPHostname() & "|" & again.GetFTPPort())
            Assert.Equal("s3cret pw", again.GetFTPPwd())
            Assert.Equal("shop", again.GetFTPPath())
            Assert.True(again.GetFTPPassive())
        Finally
            CloseShop()
            ' The server is stopped and waited for before its root folder is deleted.
            server.Kill()
            server.WaitForExit()
            Directory.Delete(root, True)
        End Try
    End Sub

    <Fact>
    Public Sub RenameMapKeysAreTheInfoPagesWrittenToWeb()
        Dim file As String = NewShop("Map Shop")
        Dim form As ShopForm = OpenShop(file)
        Try
            ' Publish is built directly instead of through the button so its private publisher
            ' field can be read after PublishAll.
            Dim pub As New Global.LorraVik.Publish.Publish(GoApplication.ShopData, form.list_log)
            pub.PublishAll()
            Dim html As Global.LorraVik.Publish.HTMLPublisher = GetType(Global.LorraVik.Publish.Publish).GetField("publisher",
                Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pub)
            Dim web As String = file.Substring(0, file.LastIndexOf("\dat\")) & "\web\"
            For Each page As String In {"about", "help", "terms", "delivery"}
                Assert.True(IO.File.Exists(web & page & ".htm"), page)
                ' Rename-list entries are full paths: the web folder, the page name and ".htm".
                Assert.True(html.GetRenameItems().Contains(web & page & ".htm"), page)
            Next
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub ImagePathParserReadsTextWithAndWithoutImages()
        ' Saved: the src cut back to images/, quotes as entities. Read: as written. A later "IMG" with no src="
        ' after it, or one in text without images, once sent the reader round forever.
        Dim page As String = "<p><IMG src=""file:///home/me/shop/images/tea.jpg"" alt=""tea""> IMG &amp; &pound;5</p>"
        ' Saving also turns each "&" into "&amp;", so entities already in the text come out
        ' escaped twice.
        Dim saved As String = HTMLImageParse.parseOutImagePath(page)
        Assert.Equal("<p><IMG src=&#8220;images/tea.jpg&#8220; alt=&#8220;tea&#8220;> IMG &amp;amp; &amp;pound;5</p>", saved)
        ' Each pair is an input and its expected read result: the saved text from above, then text
        ' with "IMG" but no image.
        For Each pair In {({saved, "<p><IMG src=""images/tea.jpg"" alt=""tea""> IMG &amp; &pound;5</p>"}), ({"<p>IMG of the month</p>", "<p>IMG of the month</p>"})}
            ' Run as a task with a five-second wait so an endless loop fails the test instead of
            ' hanging it.
            Dim read = Threading.Tasks.Task.Run(Function() HTMLImageParse.parseInImagePath(pair(0)))
            Assert.True(read.Wait(5000), pair(0))
            Assert.Equal(pair(1), read.Result)
        Next
    End Sub

    Private Shared Function Remote(ByVal pf As PublishForm, ByVal name As String) As ListViewItem
        ' Returns Nothing when no item has the name, which is how the delete is checked.
        Return pf.list_view_remote.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text = name)
    End Function

    ''' <summary>Types a new label into the list's open label editor and presses Enter.</summary>
    Private Shared Sub TypeLabel(ByVal pf As PublishForm, ByVal text As String)
        ' While a label is being edited, the editor box is the form's active control.
        Dim box As Control = pf.ActiveControl
        box.Text = text
        ' OnKeyDown is protected, so Enter is delivered by reflection to commit the label.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Windows.Forms.Keys.Enter)})
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 asks the OS for an unused loopback port; the listener is stopped so the FTP
        ' server can bind it.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    Private Shared Function Listening(ByVal port As Integer) As Boolean
        Try
            ' Connecting succeeds only once something listens; the client is closed at once by
            ' Using.
            Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            ' A refused connection means the server is not up yet, so the caller keeps polling.
            Return False
        End Try
    End Function

End Class
