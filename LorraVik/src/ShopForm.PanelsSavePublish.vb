' Builds and selects the dock tabs for category and info files, fills the recent-shop buttons,
' copies the Options controls into the shared GoApplication.ShopData before saving it, and drives
' generating, previewing and uploading the site. The panel builders add a DockContainerItem to the
' "Bar2" dock bar, and the Show methods select an item on that same bar. SaveShop must copy every
' control value into ShopData before ShopData.Save(True) runs. Generation writes its progress to
' list_log through AddLogEntry and ShopHelper.SetLog. The preview and upload buttons take their
' enabled state from isPublishedFileAvailable, which checks for web\index.html next to the shop's
' dat folder.
Imports DevComponents.DotNetBar
Imports LorraVik.Classes
Imports LorraVik.Publish
Imports PelradexLibrary.Collections
Imports PelradexLibrary

Partial Public Class ShopForm
    Inherits SF4BaseForm

#Region " Variables "

#Region "Objects"

#End Region

#Region "Strings"
#End Region

#End Region

#Region "Controls"
#End Region

#Region "Panels"

    ''' <summary>
    ''' Creates a dock tab for one category file and returns it already added to Bar2. GetCategory
    ''' fills GoCategories.CurrentCategory, and the tab's Text, Tag and Name are read from it, so
    ''' those lines must come after that call. The panel gets its data and the current tree node
    ''' before LoadCategory runs.
    ''' </summary>
    Friend Function NewCategoryPanel(ByVal _XMLFILE As String) As DockContainerItem

        Dim NewPanel As New DockContainerItem
        Dim CategoryData As CategoryData
        Dim CategoryPanel As New CategoryPanel
        CategoryPanel = New CategoryPanel

        ' Takes the layout dimensions from the existing DockCategory item, so every new tab
        ' matches that item's size.
        Sf4Reflection.DuplicateDimensionsData(DockCategory, NewPanel)

        NewPanel.Image = My.Resources.category_icon
        NewPanel.Visible = True
        DotNetBarManager1.Bars("Bar2").Items.Add(NewPanel)

        'Get the Category data
        CategoryData = GoCategories.GetCategory(_XMLFILE, CategoryPanel)

        ' Text, Tag and Name are all set to the category name, so lookups by any of the three find
        ' the same tab.
        NewPanel.Text = GoCategories.CurrentCategory.GetName
        NewPanel.Tag = GoCategories.CurrentCategory.GetName
        NewPanel.Name = GoCategories.CurrentCategory.GetName

        'Have the panel load the category data
        CategoryPanel.Category = CategoryData
        ' The node must be attached before LoadCategory so that the panel's loaded data refers to
        ' the node selected in the tree.
        CategoryPanel.Category.SetNode(GoApplication.CurrentTreeNode)

        CategoryPanel.LoadCategory()

        CategoryPanel.SetAllTags(GoCategories.CurrentCategory.GetName)
        CategoryPanel.Dock = DockStyle.Fill
        NewPanel.Control = CategoryPanel

        Return NewPanel

    End Function

    ''' <summary>
    ''' Works like NewCategoryPanel but for .info files, and also chooses the icon from the file
    ''' name, shows the save button and routes the editor's key presses to HTMLKeyPress.
    ''' </summary>
    Friend Function NewInfoPanel(ByVal _XMLFILE As String) As DockContainerItem

        Dim NewPanel As New DockContainerItem
        Dim infodata As InfoData
        Dim temp As String
        Dim InfoPanel As InfoPanel

        temp = _XMLFILE
        ' Keeps only the file name. For "C:\x\dat\Header.info", LastIndexOf finds the last
        ' backslash and Remove drops everything up to it, leaving "Header.info". If there is no
        ' backslash, LastIndexOf returns -1 and Remove(0, 0) keeps the whole string.
        temp = temp.Remove(0, temp.LastIndexOf("\") + 1)

        InfoPanel = New InfoPanel
        Sf4Reflection.DuplicateDimensionsData(DockCategory, NewPanel)

        ' The names are compared in lower case. The seven layout files listed below get the
        ' navpages icon, and any other info file gets info_page.
        Select Case temp.ToLower
            Case "header.info"
                NewPanel.Image = My.Resources.navpages

            Case "footer.info"
                NewPanel.Image = My.Resources.navpages

            Case "left.info"
                NewPanel.Image = My.Resources.navpages

            Case "right.info"
                NewPanel.Image = My.Resources.navpages

            Case "search.info"
                NewPanel.Image = My.Resources.navpages

            Case "checkout.info"
                NewPanel.Image = My.Resources.navpages

            Case "_cart.info"
                NewPanel.Image = My.Resources.navpages

            Case Else

                NewPanel.Image = My.Resources.info_page

        End Select

        NewPanel.Visible = True
        DotNetBarManager1.Bars("Bar2").Items.Add(NewPanel)

        ' GetInfo sets GoInfo.Currentinfo, which the next lines read.
        infodata = GoInfo.GetInfo(_XMLFILE, InfoPanel)

        ' The tab title, tag and name use the file name, while the panel tags below use GetName.
        NewPanel.Text = GoInfo.Currentinfo.GetFileName(False)
        NewPanel.Tag = GoInfo.Currentinfo.GetFileName(False)
        NewPanel.Name = GoInfo.Currentinfo.GetFileName(False)

        InfoPanel.Info = infodata
        InfoPanel.Info.SetNode(GoApplication.CurrentTreeNode)

        InfoPanel.LoadInfo()
        InfoPanel.SetAllTags(GoInfo.Currentinfo.GetName)
        InfoPanel.ShowSave(True)

        ' Each new InfoPanel gets its own subscription, so key presses from every open info tab
        ' reach HTMLKeyPress.
        AddHandler InfoPanel.HTMLControlKeyPress, AddressOf HTMLKeyPress

        InfoPanel.SetAllTags(GoInfo.Currentinfo.GetName)
        InfoPanel.Dock = DockStyle.Fill
        NewPanel.Control = InfoPanel

        Return NewPanel

    End Function

#End Region

    ''' <summary>
    ''' This and the next two Show methods do the same thing: make the tab visible and select it on
    ''' Bar2.
    ''' </summary>
    Friend Sub ShowCategoryPanel(ByRef _Panel As DevComponents.DotNetBar.DockContainerItem)
        _Panel.Visible = True
        Me.DotNetBarManager1.Bars("Bar2").SelectedDockContainerItem = _Panel
    End Sub

    Friend Sub ShowproductPanel(ByRef _Panel As DevComponents.DotNetBar.DockContainerItem)
        _Panel.Visible = True
        Me.DotNetBarManager1.Bars("Bar2").SelectedDockContainerItem = _Panel
    End Sub

    Friend Sub ShowInfoPanel(ByRef _Panel As DevComponents.DotNetBar.DockContainerItem)
        _Panel.Visible = True
        Me.DotNetBarManager1.Bars("Bar2").SelectedDockContainerItem = _Panel
    End Sub

    ''' <summary>
    ''' The sender's Tag holds a shop file path. That shop is loaded only when the tag is not empty
    ''' and differs from the file of the shop already open. The four recent-shop buttons are then
    ''' refreshed.
    ''' </summary>
    Private Sub ShopForm_LoadPrevious(ByRef sender As Object) Handles Me.LoadPrevious

        If sender.tag <> "" And sender.tag <> GoApplication.ShopData.GetFileName(True) Then

            LoadShop(sender.tag)

        End If

        'get prev shopname from Gv
        Dim lastShops As ArrayList = GlobalSettingsData.GetLastShops()

        ' Indexes 0 to 3 are read directly, so GetLastShops must return at least four entries.
        ButtonPrevious1.Tag = lastShops(0).ToString
        ButtonPrevious2.Tag = lastShops(1).ToString
        ButtonPrevious3.Tag = lastShops(2).ToString
        ButtonPrevious4.Tag = lastShops(3).ToString


        ' A button is shown only when its path is not empty and the file exists. Its caption is
        ' the shop name read from that XML file.
        If Not ButtonPrevious1.Tag.ToString.Equals("") And System.IO.File.Exists(ButtonPrevious1.Tag.ToString) Then

            ButtonPrevious1.Text = GetXml.GetNameFromXML(lastShops(0).ToString)
            ButtonPrevious1.Visible = True

        Else

            ButtonPrevious1.Visible = False

        End If

        If Not ButtonPrevious2.Tag.ToString.Equals("") And System.IO.File.Exists(ButtonPrevious2.Tag.ToString) Then

            ButtonPrevious2.Text = GetXml.GetNameFromXML(lastShops(1).ToString)
            ButtonPrevious2.Visible = True

        Else

            ButtonPrevious2.Visible = False

        End If

        If Not ButtonPrevious3.Tag.ToString.Equals("") And System.IO.File.Exists(ButtonPrevious3.Tag.ToString) Then

            ButtonPrevious3.Text = GetXml.GetNameFromXML(lastShops(2).ToString)
            ButtonPrevious3.Visible = True

        Else

            ButtonPrevious3.Visible = False

        End If

        If Not ButtonPrevious4.Tag.ToString.Equals("") And System.IO.File.Exists(ButtonPrevious4.Tag.ToString) Then

            ButtonPrevious4.Text = GetXml.GetNameFromXML(lastShops(3).ToString)
            ButtonPrevious4.Visible = True

        Else

            ButtonPrevious4.Visible = False

        End If

    End Sub

    Public Sub ShopForm_OpenDocument(ByRef llok As Boolean) Handles Me.OpenDocument

        ' A shop is loaded only when the selector dialog closes with OK.
        If shopselector.ShowDialog = Windows.Forms.DialogResult.OK Then

            LoadShop(shopselector.GetSelectedShop)

        End If


    End Sub

    Private Sub ShopForm_OpenHelper(ByVal fromstart As Boolean) Handles Me.OpenHelper

        ' The fromstart argument is not used; the helper is always opened with False.
        GoApplication.OpenHelper(False)

    End Sub

    Private Sub ShopForm_OpenOptions() Handles Me.OpenOptions

        Dim importExportForm As ImportExport = New ImportExport()

        ' The wizard is set up with the option chosen in ImportExport before it is shown;
        ' cancelling the first dialog skips the wizard.
        If importExportForm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim importWizardForm As ImportWizard = New ImportWizard()

            importWizardForm.Setup(importExportForm.GetOption())
            importWizardForm.ShowDialog()

        End If

    End Sub

    Private Sub ShopForm_PostOpenDocument() Handles Me.PostOpenDocument

    End Sub

    Private Sub ShopForm_Save(ByRef llok As Boolean) Handles Me.Save

        ' Saves the shop that is currently open, whose file name is taken from ShopData.
        SaveShop(GoApplication.ShopData.GetFileName(True))

    End Sub

    ''' <summary>
    ''' Copies the contents of the Options tab into GoApplication.ShopData, then writes it with
    ''' Save(True). Every setter, along with saveZoneDetails and GetOptionControls, has to run
    ''' before Save, or the file would keep the old values.
    ''' </summary>
    Private Sub SaveShop(ByVal _shXmlFile As String)

        saveZoneDetails()

        'Save FTP data
        GoApplication.ShopData.SetFTPHostname(GetHostname())
        GoApplication.ShopData.SetFTPUser(GetUsername())
        GoApplication.ShopData.SetFTPPwd(GetPwd())
        GoApplication.ShopData.SetFTPPort(GetPort())
        GoApplication.ShopData.SetFTPPath(GetPath())
        GoApplication.ShopData.SetFtpPasv(GetPasv())

        GoApplication.ShopData.webaddress = Me.textWebAddress.Text

        GoApplication.ShopData.SetName(Me.text_name.Text)

        'Currency is stored as index (so that we can use any symbol for any currency
        'Set selected currency
        If Me.combo_currency.Text.Equals("€") Then
            ' The stored currency is an index and not the symbol: "€" is stored as 2, "£" as 1 and
            ' "No currency symbol" as 3.
            GoApplication.ShopData.SetCurrency(2)
        ElseIf Me.combo_currency.Text.Equals("£") Then
            GoApplication.ShopData.SetCurrency(1)
        ElseIf Me.combo_currency.Text.Equals("No currency symbol") Then
            GoApplication.ShopData.SetCurrency(3)
        Else
            ' Any other text, such as "$" or an empty box, is stored as 0.
            GoApplication.ShopData.SetCurrency(0)
        End If

        GoApplication.ShopData.SetMetatitle(Me.text_metatitle.Text)
        GoApplication.ShopData.SetMetadescription(Me.text_metadescription.Text)

        GoApplication.ShopData.SetKeywords(Me.text_keywords.Text)


        Dim taxes As KeyedList
        Dim taxlistItem As ListViewItem

        taxes = New KeyedList()

        ' Key is the first column and value the second with "%" stripped, so a row "VAT | 17.5%"
        ' is stored as "VAT" → "17.5".
        For Each taxlistItem In list_tax.Items
            taxes.Add(taxlistItem.Text, taxlistItem.SubItems(1).Text.Replace("%", ""))
        Next

        GoApplication.ShopData.SetTaxList(taxes)

        Dim links As KeyedList
        links = GoApplication.ShopData.GetLinks()

        Dim items As KeyedList
        Dim listItem As ListViewItem
        items = New KeyedList()

        ' The link list is rebuilt from the chosen-links list view and replaces the stored list as
        ' a whole.
        For Each listItem In list_chosen_links_main_form.Items

            items.Add(listItem.Text, listItem.SubItems(1).Text)

        Next

        GoApplication.ShopData.SetLinks(items)

        'Save thumbnailsize
        GoApplication.ShopData.SetThumbx(up_down_thumbx.Value)

        GoApplication.ShopData.SetThumby(up_down_thumby.Value)

        'Save X or Y AspectRatio
        If RadioimageWidth.Checked Then
            ' "X" when the width radio button is checked; otherwise "Y".
            GoApplication.ShopData.SetThumbAspect("X")

        Else
            GoApplication.ShopData.SetThumbAspect("Y")

        End If


        GoApplication.ShopData.SetDefaultImagePath(Me.txtdefaultimagepath.Text)
        GoApplication.ShopData.SetShopId(Me.txtShopId.Text)
        GoApplication.ShopData.SetOrderServerPassword(Me.txtShopIdPassword.Text)


        GetOptionControls()

        GoApplication.ShopData.Save(True)

    End Sub

    Private Sub buttonAddProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddProduct.Click

        ' The selected node's Tag is a file path, and the start of its file name gives the node
        ' kind. SelectedNode must not be Nothing here.
        Dim tagFile As String = treeViewMain.SelectedNode.Tag.ToString

        If tagFile <> "" Then

            ' The three add buttons are disabled whenever the tag is not empty, even when the
            ' prefix check below does not create anything.
            buttonAddProduct.Enabled = False
            buttonAddCategory.Enabled = False
            buttonAddInfo.Enabled = False

            tagFile = tagFile.Remove(0, (tagFile.LastIndexOf("\")) + 1)

            ' Products can be added only under a node whose file name starts with "ca". For
            ' example, "...\ca12.xml" passes but "...\sh1.xml" does not.
            If tagFile.StartsWith("ca") Then

                menuNewProduct_Click(Nothing, Nothing)

            End If

        End If

    End Sub


    Private Sub buttonAddCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddCategory.Click

        Dim tagFile As String = treeViewMain.SelectedNode.Tag.ToString

        If tagFile <> "" Then

            buttonAddProduct.Enabled = False
            buttonAddCategory.Enabled = False
            buttonAddInfo.Enabled = False

            tagFile = tagFile.Remove(0, (tagFile.LastIndexOf("\")) + 1)

            ' Categories can go under a node whose file name starts with "sh" or "ca".
            If tagFile.StartsWith("sh") OrElse tagFile.StartsWith("ca") Then

                menuNewCategory_Click(Nothing, Nothing)

            End If

        End If

    End Sub

    Private Sub buttonAddInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddInfo.Click
        buttonAddProduct.Enabled = False
        buttonAddCategory.Enabled = False
        buttonAddInfo.Enabled = False

        ' Image indexes 7 and 8 are the normal and selected icons. Unlike the other add buttons,
        ' no tag check is done here.
        Dim inode As New TreeNode(default_new_info_page_text, 7, 8)

        ' The parent is expanded and the new node selected before BeginEdit so that the label
        ' editor opens on a visible node.
        treeViewMain.SelectedNode.Expand()
        treeViewMain.SelectedNode.Nodes.Add(inode)
        inode.Tag = "new info" 'Note - the temporary new text is in the label, as all other things can rely on the tag

        treeViewMain.SelectedNode = inode
        inode.BeginEdit()

    End Sub

    Private Sub RenameShop(ByVal _inNode As TreeNode, ByVal args As NodeLabelEditEventArgs)

        ' Change title
        Me.Text = SF4BaseForm.languageClass.GetXmlNodeText("/language", "shop", "form_name") & " - " & args.Label

        ' The handler is attached only around this assignment, so setting the text runs
        ' text_name_TextChanged. That handler renames the tree's root node, updates the selector
        ' and saves the name. The handler is detached again straight after.
        AddHandler text_name.TextChanged, AddressOf text_name_TextChanged
        text_name.Text = args.Label
        RemoveHandler text_name.TextChanged, AddressOf text_name_TextChanged

        Me.shopselector.RenameNode(_inNode.Text, args.Label)

        ' Save new name
        Dim sdata As ShopData
        ' A separate ShopData is loaded from the node's file, so the new name is written to that
        ' file with Save(False).
        sdata = New ShopData(_inNode.Tag.ToString())
        sdata.SetName(args.Label)
        sdata.Save(False)

        GoApplication.ShopData.SetName(args.Label)
    End Sub


    ''' <summary>
    ''' Uses the current ShopData name as the old name for RenameNode, so SetName on the shared
    ''' ShopData must stay last. If it ran first, the selector would be asked to rename an entry
    ''' that already has the new name.
    ''' </summary>
    Private Sub text_name_TextChanged(ByVal sender As Object, ByVal args As EventArgs)

        Me.Text = SF4BaseForm.languageClass.GetXmlNodeText("/language", "shop", "form_name") & " - " & text_name.Text

        Dim sdata As ShopData
        ' The first root node is treated as the shop node; its Tag is the shop file path.
        Dim inTreeNode As TreeNode = treeViewMain.Nodes(0)
        inTreeNode.Text = text_name.Text

        'update resource
        Me.shopselector.RenameNode(GoApplication.ShopData.GetName(), text_name.Text)

        '   Save the new name
        sdata = New ShopData(inTreeNode.Tag.ToString())
        sdata.SetName(text_name.Text)
        sdata.Save(False)

        GoApplication.ShopData.SetName(text_name.Text)
    End Sub

#Region "!!! Publish"
    Private Sub Button_Generate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Generate.Click

        ' Save any changes first

        If Not AskSave(False) Then
            ' Publishing stops if AskSave returns False.
            Exit Sub
        End If

        ' ShopData is reloaded before publishing, and DoEvents lets the form repaint before the
        ' long generation starts.
        GoApplication.ShopData.Load("")

        Application.DoEvents()

        Call Publish()

    End Sub
    Public Sub AddLogEntry(ByVal _entry As String)

        ' "SF4-CLEAR" is a command rather than text: it empties the log and adds nothing.
        If _entry = "SF4-CLEAR" Then
            list_log.Items.Clear()
            Exit Sub
        End If

        If _entry.Equals("") Then

            list_log.Items.Add("")

        Else

            ' Seconds are padded to two digits and appended to the short time. For example, second
            ' 7 gives "07", so an entry reads "14:05:07 - text" when the short time format is
            ' "14:05".
            Dim show_sec As String = Date.Now.Second.ToString
            If show_sec.Length = 1 Then
                show_sec = "0" + show_sec
            End If
            list_log.Items.Add(New ListViewItem(Date.Now.ToShortTimeString + ":" + show_sec + " - " + _entry))

        End If

        Me.list_log.HideSelection = False
        ' The list always has at least one item here, because the clear command exits earlier, so
        ' Count - 1 is a valid index.
        Me.list_log.EnsureVisible(Me.list_log.Items.Count - 1)
    End Sub
    Private Sub Publish()
        Generate()
    End Sub
    ''' <summary>
    ''' Runs a full publish. It stops timerPopulateShopItems, which is not re-enabled here, then
    ''' clears the log and hands ShopData and list_log to the Publish object. The preview button is
    ''' refreshed whether or not PublishAll throws.
    ''' </summary>
    Private Sub Generate()

        Me.timerPopulateShopItems.Enabled = False

        AddLogEntry("SF4-CLEAR")

        AddLogEntry("Creating Publish Object")

        'Set the listview as the publish log
        ShopHelper.SetLog(Me.list_log)
        Dim pub As New LorraVik.Publish.Publish(GoApplication.ShopData, Me.list_log)
        Try

            pub.PublishAll()
        Catch ex As Exception
            AddLogEntry("Publish generated an error")
            ' The message, the stack trace and the full exception text are all shown to the user.
            SFASK.AskQuestion(ex.Message & ControlChars.CrLf & ControlChars.CrLf & ex.StackTrace & ControlChars.CrLf & ControlChars.CrLf & ex.ToString)
            pub.infoForm.Close()
            pub.infoForm = Nothing
        End Try

        RefreshPreviewButton()

    End Sub
#End Region

    Private Sub DockPublish2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockPublish2.Click
        RefreshPreviewButton()
    End Sub

    ''' <summary>
    ''' Enables the preview button only when the generated index.html exists.
    ''' </summary>
    Private Sub RefreshPreviewButton()
        If isPublishedFileAvailable() Then
            ButtonPreview.Enabled = True

        Else
            ButtonPreview.Enabled = False

        End If

    End Sub

    Private Sub ButtonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPreview.Click

        Dim file As String = GoApplication.ShopData.GetFilePath
        ' Turns the shop's dat path into the web output path. For "C:\Shops\A\dat\", LastIndexOf
        ' finds "\dat\", and removing 4 characters drops "\dat", leaving "C:\Shops\A\". Adding
        ' "web\index.html" then gives "C:\Shops\A\web\index.html".
        file = file.Remove(file.LastIndexOf("\dat\"), 4)
        file += "web\index.html"

        Try

            ' The generated page is opened through Help.ShowHelp. If that throws, the clicked
            ' button is disabled.
            Help.ShowHelp(Me, file)

        Catch ex As Exception
            sender.enabled = False

        End Try
    End Sub

    Public Sub ShopFormRefresh()

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Builds the same web\index.html path as ButtonPreview_Click and checks that the file exists.
    ''' If the path has no "\dat\", LastIndexOf returns -1 and Remove throws; the Catch turns that,
    ''' like any other error, into False.
    ''' </summary>
    Public Function isPublishedFileAvailable() As Boolean

        Try

            Dim shopfile As String = GoApplication.ShopData.GetFilePath
            shopfile = shopfile.Remove(shopfile.LastIndexOf("\dat\"), 4)
            shopfile = shopfile + "web\index.html"

            isPublishedFileAvailable = System.IO.File.Exists(shopfile)

        Catch ex As Exception
            isPublishedFileAvailable = False

        End Try

    End Function

    Private Sub Button_Generate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Generate.GotFocus

        ButtonPreview.Enabled = isPublishedFileAvailable

    End Sub

    ''' <summary>
    ''' Publishes a single tree node. It first builds the rename list for the node and then
    ''' processes it. Unlike Generate, it does not clear the log or stop the timer.
    ''' </summary>
    Public Sub PublishTreeNode(ByVal _inNode As TreeNode)

        Try

            AddLogEntry("Creating Publish Object")
            'Set the listview as the publish log
            ShopHelper.SetLog(Me.list_log)
            Dim pub As New LorraVik.Publish.Publish(GoApplication.ShopData, Me.list_log)

            pub.GenerateRenameList(_inNode)
            pub.ProcessTreeNodeFromShop(_inNode)

        Catch ex As Exception
            AddLogEntry("Publish generated an error")
            SFASK.AskQuestion(ex.Message & ControlChars.CrLf & ControlChars.CrLf & ex.StackTrace & ControlChars.CrLf & ControlChars.CrLf & ex.ToString)
        End Try

        RefreshPreviewButton()

    End Sub

    Public Function GetTreeNodeByXML(ByVal _XMLFile) As TreeNode
        ' Passes its argument to SearchForNode from the shop root; GetTreeNodeByName below passes
        ' its argument the same way.
        Return ShopHelper.SearchForNode(GoApplication.ShopRootNode, _XMLFile)

    End Function

    Public Function GetTreeNodeByName(ByVal _Name) As TreeNode
        Return ShopHelper.SearchForNode(GoApplication.ShopRootNode, _Name)

    End Function

    'Load/Save in the Options tab
    Friend Function GetHostname() As String

        Return textBoxFTPHostname.Text

    End Function

    Friend Sub SetHostname(ByVal _hostname As String)

        textBoxFTPHostname.Text = _hostname

    End Sub

    Friend Function GetUsername() As String
        Return textBoxFTPUsername.Text

    End Function

    Friend Sub SetUsername(ByVal _username As String)

        textBoxFTPUsername.Text = _username

    End Sub

    Friend Function GetPwd() As String

        Return textboxFTPPwd.Text

    End Function

    Friend Sub SetPwd(ByVal _pwd As String)

        textboxFTPPwd.Text = _pwd

    End Sub

    Friend Function GetPort() As Integer

        ' NumericUpDown.Value is a Decimal and is converted to Integer on return.
        Return up_down_ftpPort.Value

    End Function

    Friend Sub SetPort(ByVal _port As Integer)

        up_down_ftpPort.Value = _port

    End Sub

    Friend Function GetPath() As String

        Return textboxFTPChangePath.Text

    End Function

    Friend Sub SetPath(ByVal _path As String)

        textboxFTPChangePath.Text = _path

    End Sub

    Friend Function GetPasv() As Boolean

        Return checkFTPPasv.Checked

    End Function

    Friend Sub SetPasv(ByVal _pasv As Boolean)

        checkFTPPasv.Checked = _pasv

    End Sub


    ''' <summary>
    ''' Writes the FTP settings straight into the shop XML file under /shop/ftp, then copies them
    ''' into ShopData, then opens the upload dialog. The file stores the password through
    ''' GoEncrypton.EncryptPassword and passive mode as "1" or "0". ShopData receives the password
    ''' as typed.
    ''' </summary>
    Private Sub ButtonUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpload.Click

        GetXml.SetXmlNodeValue(GoApplication.ShopData.GetFileName(True), textBoxFTPHostname.Text, "/shop/ftp/hostname")
        GetXml.SetXmlNodeValue(GoApplication.ShopData.GetFileName(True), textBoxFTPUsername.Text, "/shop/ftp/user")
        GetXml.SetXmlNodeValue(GoApplication.ShopData.GetFileName(True), GoEncrypton.EncryptPassword(textboxFTPPwd.Text), "/shop/ftp/password")
        GetXml.SetXmlNodeValue(GoApplication.ShopData.GetFileName(True), up_down_ftpPort.Value.ToString, "/shop/ftp/port")
        GetXml.SetXmlNodeValue(GoApplication.ShopData.GetFileName(True), textboxFTPChangePath.Text, "/shop/ftp/ftp_path")
        If checkFTPPasv.Checked Then
            GetXml.SetXmlNodeValue(GoApplication.ShopData.GetFileName(True), "1", "/shop/ftp/passive")
        Else
            GetXml.SetXmlNodeValue(GoApplication.ShopData.GetFileName(True), "0", "/shop/ftp/passive")
        End If

        GoApplication.ShopData.SetFTPHostname(textBoxFTPHostname.Text)
        GoApplication.ShopData.SetFTPUser(textBoxFTPUsername.Text)
        GoApplication.ShopData.SetFTPPwd(textboxFTPPwd.Text)
        ' The port's text is parsed back to an Integer; a whole-number value such as 21 becomes
        ' "21" and then 21.
        GoApplication.ShopData.SetFTPPort(Integer.Parse(up_down_ftpPort.Value.ToString))
        GoApplication.ShopData.SetFTPPath(textboxFTPChangePath.Text)
        GoApplication.ShopData.SetFtpPasv(checkFTPPasv.Checked)

        UploadFiles()

    End Sub

    Private Sub DockFTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockFTP.Click
        ' Upload is possible only once a published index.html exists.
        ButtonUpload.Enabled = isPublishedFileAvailable()

    End Sub

    Private Sub textBoxFTPHostname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBoxFTPHostname.GotFocus

        ButtonUpload.Enabled = isPublishedFileAvailable()

    End Sub

    Private Sub UploadFiles()

        Dim publish_form As PublishForm

        publish_form = New PublishForm()
        publish_form.ShowDialog()

    End Sub

    ''' <summary>
    ''' The button's Tag holds a theme path, and only the name after the last backslash is stored.
    ''' For example, "themes\blue" is stored as "blue". The button image is then shown in
    ''' PictureBox1 and Edit() is called.
    ''' </summary>
    Private Sub ThemeButtonClick(ByVal Sender As System.Object, ByVal e As EventArgs)

        Dim imageTagData As String = Sender.tag

        imageTagData = imageTagData.Remove(0, imageTagData.LastIndexOf("\") + 1)

        GoApplication.ShopData.SetTheme(imageTagData)

        PictureBox1.Image = Sender.image
        Edit()

    End Sub

    Private Sub ThemeButtonMouseDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Shows the theme's image on mouse-down without changing the stored theme.
        PictureBox1.Image = Sender.image

    End Sub

    ''' <summary>
    ''' Turns the Bar2 and Bar5 dock bars and the main toolbar buttons on or off together.
    ''' </summary>
    Private Sub EnableShop(ByVal _Enable As Boolean)
        ' Enable or disable Shop
        DotNetBarManager1.Bars("Bar2").Enabled = _Enable
        DotNetBarManager1.Bars("Bar5").Enabled = _Enable
        ' Enable or disable Navbar
        ButtonArchive.Enabled = _Enable
        ButtonPrint.Enabled = _Enable
        ButtonSave.Enabled = _Enable
        ButtonValidate.Enabled = _Enable
        ComboBoxItem1.Enabled = _Enable
        ButtonOptions.Enabled = _Enable

    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ' Reloads WebBrowser1 by navigating to its fixed start address.
        WebBrowser1.Navigate("https://orders.example")
    End Sub

End Class
