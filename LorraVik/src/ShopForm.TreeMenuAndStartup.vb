' Keeps the shop form's tree commands, link list and first-load setup. Catalogue nodes from the
' links tree, or addresses typed into a dialog, become rows in a list of chosen links that holds
' at most ten rows and refuses duplicate display names. New category, product and info page nodes
' are added with a placeholder tag and opened for label editing. The Create methods write a node's
' backing file, set its tag to that file's full path and save the shop. A background worker runs
' the editor extraction off the UI thread, and LoadShopDataOnce starts it, then fills the language
' list, theme gallery and recent-shop buttons, applies control tags and texts, and stores the
' startup path in the registry.
Imports LorraVik.Classes
Imports LorraVik.CommonTools
Imports LorraVik.Language

Imports SF4FckEditor

Partial Public Class ShopForm
    Inherits SF4BaseForm

#Region " Treeview Stuff "

    '##################################################################################################################
    '
    '   Main form treeview stuff
    '
    '##################################################################################################################

    ''' <summary>
    ''' Drop a catalogue item on the chosen links list
    ''' </summary>
    ''' <remarks>
    ''' ADD LINK, from treeLinks to list_chosen_links_main_form
    ''' </remarks>
    Private Sub list_chosen_links_DragDrop(ByVal sender As System.Object, ByVal args As System.Windows.Forms.DragEventArgs) Handles list_chosen_links_main_form.DragDrop
        ' The list holds at most ten links. A drop onto a full list shows an error and adds
        ' nothing, and the check comes before any node lookup.
        If list_chosen_links_main_form.Items.Count = 10 Then
            SFASK.AskQuestion("10 item limit reached", "Add Link Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim tmp_link As String
        ' The master info node, and in the next branch the shop's own node and the items node,
        ' can't be linked. Each is refused with a localized message whose PARSEME marker is
        ' replaced by the node's text.
        If treeviewlinks.SelectedNode.Text.Equals(ShopHelper.getRefToInfoNode.Text) Then
            Dim tmp_title, tmp_text As String
            tmp_title = languageClass.GetXmlNodeText("/language/adding_master_info_node", "errors", "caption")
            tmp_text = languageClass.GetXmlNodeText("/language/adding_master_info_node", "errors", "content")
            tmp_text = tmp_text.Replace("PARSEME", treeviewlinks.SelectedNode.Text)
            SFASK.AskQuestion(tmp_text, tmp_title, MessageBoxButtons.OK, MessageBoxIcon.Question)
            Exit Sub
        ElseIf treeviewlinks.SelectedNode.Text.Equals(GoApplication.ShopData.GetName) OrElse treeviewlinks.SelectedNode.Text.Equals(ShopHelper.getRefToItemsNode.Text) Then
            Dim tmp_title, tmp_text As String
            tmp_title = languageClass.GetXmlNodeText("/language/adding_shop_node", "errors", "caption")
            tmp_text = languageClass.GetXmlNodeText("/language/adding_shop_node", "errors", "content")
            tmp_text = tmp_text.Replace("PARSEME", treeviewlinks.SelectedNode.Text)
            SFASK.AskQuestion(tmp_text, tmp_title, MessageBoxButtons.OK, MessageBoxIcon.Question)
            Exit Sub

        Else
            tmp_link = treeviewlinks.SelectedNode.Tag.ToString
            tmp_link = tmp_link.Remove(0, tmp_link.LastIndexOf("\") + 1)
            tmp_link = tmp_link.Replace(".xml", ".htm")
            tmp_link = tmp_link.Replace(".info", ".htm")

        End If
        ' The row's first column is the node's display text, which is also what the duplicate
        ' check below compares.
        Dim tmp_link_listviewitem As New ListViewItem(treeviewlinks.SelectedNode.Text)

        If Not tmp_link.EndsWith(".info") Then
            ' When this runs, the page name comes from the node's text, e.g. 'About Us' gives
            ' 'About Us.htm', stored as About_Us.htm once spaces are replaced below.
            tmp_link = treeviewlinks.SelectedNode.Text.Trim & ".htm"
        End If
        ' Two names map to fixed pages: a node called Cart links to cart.htm and one called home
        ' links to index.html.
        If tmp_link = "Cart.htm" Then tmp_link = "cart.htm"
        If tmp_link = "home.htm" Then tmp_link = "index.html"

        ' The second column holds the page file with spaces turned into underscores. The row's tag
        ' keeps the node's full tag text unchanged.
        tmp_link_listviewitem.SubItems.Add(tmp_link.Replace(" ", "_"))

        tmp_link_listviewitem.Tag = treeviewlinks.SelectedNode.Tag.ToString


        ' Rows are matched on display text, not on target, so two nodes with the same name can't
        ' both be linked even if their files differ.
        For Each itm As ListViewItem In list_chosen_links_main_form.Items
            If tmp_link_listviewitem.Text.Equals(itm.Text) Then
                Dim tmp_title, tmp_text As String
                tmp_title = languageClass.GetXmlNodeText("/language/repeated_info_page", "errors", "caption")
                tmp_text = languageClass.GetXmlNodeText("/language/repeated_info_page", "errors", "content")
                tmp_text = tmp_text.Replace("PARSEME", treeviewlinks.SelectedNode.Text)
                SFASK.AskQuestion(tmp_text, tmp_title, MessageBoxButtons.OK, MessageBoxIcon.Question)
                Exit Sub
            End If
        Next

        ' Any existing row named home is pointed at index.html again before the new row goes in.
        For Each itm As ListViewItem In list_chosen_links_main_form.Items
            If itm.Text.Equals("home") Then
                itm.SubItems(1).Text = "index.html"
            End If
        Next

        list_chosen_links_main_form.Items.Add(tmp_link_listviewitem)
        ' Edit is reached only after a successful add, because every refusal above exits first.
        Edit()
    End Sub

    ''' <summary>
    ''' Adds a link typed into a dialog rather than taken from the tree, keeping the drop handler's
    ''' ten-row cap, duplicate-name check and home rewrite.
    ''' </summary>
    Private Sub AddExternalItem()
        If list_chosen_links_main_form.Items.Count = 10 Then
            SFASK.AskQuestion("10 item limit reached", "Add Link Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim g As New Dialogs.EnterHrefForm
        ' Only a Yes result adds a row, and both the link text and the address must be non-empty,
        ' otherwise nothing changes.
        If g.ShowDialog = Windows.Forms.DialogResult.Yes Then

            If g.HrefText = "" Then Exit Sub
            If g.HrefLink = "" Then Exit Sub
            Dim tmp_link As String = g.HrefLink
            Dim tmp_link_listviewitem As New ListViewItem(g.HrefText)
            ' Spaces in the address become underscores for the displayed target, while the tag
            ' keeps the address exactly as typed.
            tmp_link_listviewitem.SubItems.Add(tmp_link.Replace(" ", "_"))
            tmp_link_listviewitem.Tag = g.HrefLink

            For Each itm As ListViewItem In list_chosen_links_main_form.Items
                If tmp_link_listviewitem.Text.Equals(itm.Text) Then
                    Dim tmp_title, tmp_text As String
                    tmp_title = languageClass.GetXmlNodeText("/language/repeated_info_page", "errors", "caption")
                    tmp_text = languageClass.GetXmlNodeText("/language/repeated_info_page", "errors", "content")
                    tmp_text = tmp_text.Replace("PARSEME", g.HrefText)
                    SFASK.AskQuestion(tmp_text, tmp_title, MessageBoxButtons.OK, MessageBoxIcon.Question)
                    Exit Sub
                End If
            Next

            For Each itm As ListViewItem In list_chosen_links_main_form.Items
                If itm.Text.Equals("home") Then
                    itm.SubItems(1).Text = "index.html"
                End If
            Next

            list_chosen_links_main_form.Items.Add(tmp_link_listviewitem)
            Edit()

        End If
    End Sub

    ''' <summary>
    ''' Create a new product
    ''' </summary>
    Private Sub CreateProduct(ByVal _newProduct As TreeNode, ByVal _newName As String)
        ' GetFilePath is joined straight to the file name, so it must end with a separator. The
        ' file is named from the next product key plus .xml.
        Dim tmp_path As String = GoApplication.ShopData.GetFilePath
        Dim tmp_name As String = GoApplication.ShopData.GetNextProductKey & ".xml"

        ' The product file is created with the parent node's tag, the parent's file path, before
        ' the new node's own tag is switched from its placeholder to the new path.
        ProductData.Create(tmp_path & tmp_name, _newName, _newProduct.Parent.Tag.ToString)
        _newProduct.Tag = tmp_path & tmp_name
        SaveShop(GoApplication.ShopData.GetFileName(True))
    End Sub

    ''' <summary>
    ''' Create a new info page
    ''' </summary>
    Private Sub CreateNewInfo(ByVal _newInfoPage As TreeNode, ByVal _newName As String)
        Dim tmp_path As String = GoApplication.ShopData.GetFilePath
        ' Same steps as CreateProduct, but keyed by the next info key and written through
        ' newInfoData.
        Dim tmp_name As String = GoApplication.ShopData.GetNextInfoKey & ".xml"

        newInfoData.Create(tmp_path & tmp_name, _newName, _newInfoPage.Parent.Tag.ToString)
        _newInfoPage.Tag = tmp_path & tmp_name
        SaveShop(GoApplication.ShopData.GetFileName(True))
    End Sub

    ''' <summary>
    ''' Create a new Category
    ''' </summary>
    Private Sub CreateCategory(ByVal _newCategory As TreeNode, ByVal _newName As String)
        ' Gets the full file path to the new category file
        Dim tmp_path As String = GoApplication.ShopData.GetFilePath

        ' Gets the name of the new category file
        Dim tmp_name As String = GoApplication.ShopData.GetNextCategoryKey & ".xml"

        ' Create the new category file and write out the xml file
        CategoryData.Create(_newCategory.Parent.Tag.ToString, tmp_path & tmp_name, _newName)
        ' Set the new categories tag to the file path of the new category file
        _newCategory.Tag = tmp_path & tmp_name
        ' Enable the add buttons, so we can use them now we have a category to work with
        buttonAddCategory.Enabled = True
        buttonAddProduct.Enabled = True

        'if the parent node is the shop then add this new cat as a main category
        Dim parentfile As String = ""
        ' The parent's tag is a file path, and the file name after its last backslash picks the
        ' branch. A name starting with sh is treated as the shop, and the new key without its .xml
        ' ending is added to the shop's main categories. Otherwise DestroyConnection is called
        ' with the parent category's path.
        parentfile = _newCategory.Parent.Tag.ToString.Substring(_newCategory.Parent.Tag.ToString.LastIndexOf("\") + 1)
        If parentfile.StartsWith("sh") Then
            GoApplication.ShopData.AddCategory(tmp_name.Replace(".xml", ""))
        Else
            GoCategories.DestroyConnection(_newCategory.Parent.Tag.ToString)
        End If

        ' The shop file is saved last, after the category file exists and any registration above
        ' is done.
        SaveShop(GoApplication.ShopData.GetFileName(True))
    End Sub

    ''' <summary>
    ''' Create the new InfoPage
    ''' </summary>
    Friend Sub CreateInfoPage(ByVal _newInfoPage As TreeNode, ByVal _newName As String)
        ' Registers the page name in the shop file, then writes a starter page holding only an h1
        ' heading of the name. Spaces in the file name become underscores, e.g. 'About Us' gives
        ' About_Us.info.
        Dim tmpShopPath As String = GoApplication.ShopData.GetFilePath

        ShopHelper.AddInfoPage(GoApplication.ShopData.GetFileName(True), _newName)
        ' This StreamWriter overwrites any existing file of the same name rather than appending.
        Dim sw As New IO.StreamWriter(tmpShopPath & _newName.Replace(" ", "_") & ".info")
        sw.WriteLine("<h1>" & _newName & "</h1>")
        sw.Close()

        ' The tag is built the same way as the written file's path, so the node points at the file
        ' just created.
        _newInfoPage.Tag = tmpShopPath & _newName.Replace(" ", "_") & ".info"
        SaveShop(GoApplication.ShopData.GetFileName(True))
    End Sub

    Private Sub menuNewCategory_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles NewCategoryToolStripMenuItem.Click, TreeNewCategoryToolStripMenuItem.Click
        ' Creates a new category node
        Dim tmpNewNode = New TreeNode(default_new_category_text, 2, 3)
        ' The selected node's tag is read as a file path, and its file name decides where the new
        ' node goes. When it starts with sh, the node goes under the items node instead of the
        ' selected node.
        Dim tmpNewCat As String = treeViewMain.SelectedNode.Tag.ToString

        tmpNewCat = tmpNewCat.Remove(0, tmpNewCat.LastIndexOf("\") + 1)
        If tmpNewCat.StartsWith("sh") Then
            ShopHelper.getRefToItemsNode.Nodes.Add(tmpNewNode)
            ' The placeholder tag stays until a Create method replaces it with the new file's
            ' path. Selecting the node and calling BeginEdit lets the user type its name at once.
            tmpNewNode.Tag = "new category"
            treeViewMain.SelectedNode = tmpNewNode
            tmpNewNode.BeginEdit()
        Else
            ' Expanding first keeps the new child visible when label editing starts.
            treeViewMain.SelectedNode.Expand()
            treeViewMain.SelectedNode.Nodes.Add(tmpNewNode)
            tmpNewNode.Tag = "new category"
            treeViewMain.SelectedNode = tmpNewNode
            tmpNewNode.BeginEdit()
        End If
    End Sub

    ''' <summary>
    ''' Adds a product node under whatever node is selected, without checking its kind, then tags it
    ''' as new and opens it for naming.
    ''' </summary>
    Private Sub menuNewProduct_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles NewProductToolStripMenuItem.Click
        ' Creates a new product node
        Dim tmpNewNode = New TreeNode(default_new_product_text, 4, 5)
        treeViewMain.SelectedNode.Expand()
        treeViewMain.SelectedNode.Nodes.Add(tmpNewNode)
        tmpNewNode.Tag = "new product"
        treeViewMain.SelectedNode = tmpNewNode
        tmpNewNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Same pattern as the product command, with the info page's placeholder tag and image indices.
    ''' </summary>
    Private Sub menuNewInfo_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles NewInfoToolStripMenuItem.Click
        'creates a new info page node
        Dim tmpNewNode = New TreeNode(default_new_info_page_text, 7, 8)
        treeViewMain.SelectedNode.Expand()
        treeViewMain.SelectedNode.Nodes.Add(tmpNewNode)
        tmpNewNode.Tag = "new info"
        treeViewMain.SelectedNode = tmpNewNode
        tmpNewNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Creates a new category file for the given node
    ''' </summary>
    Private Sub CreateCategoryFile(ByVal _newCategory As TreeNode, ByVal _newName As String)
        ' Gets the full file path to the new category file
        Dim tmp_path As String = GoApplication.ShopData.GetFilePath

        ' Gets the name of the new category file
        Dim tmp_name As String = GoApplication.ShopData.GetNextCategoryKey & ".xml"

        ' Create the new category file and write out the xml file
        CategoryData.Create(_newCategory.Parent.Tag.ToString, tmp_path & tmp_name, _newName)

        ' Set the new categories tag to the file path of the new category file
        _newCategory.Tag = tmp_path & tmp_name

    End Sub

    ''' <summary>
    ''' Header and footer both open the selected node the same way, through the tree's double-click
    ''' handler.
    ''' </summary>
    Private Sub menuHeader_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles HeaderToolStripMenuItem.Click
        InfoPageLoadHelper()
    End Sub

    Private Sub menuFooter_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles FooterToolStripMenuItem.Click
        InfoPageLoadHelper()
    End Sub

    Private Sub InfoPageLoadHelper()
        ' Opens the selected layout page as a double click does.
        treeViewMain_DoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' All three rename commands only start label editing on the selected node. Nothing is renamed
    ''' in these handlers.
    ''' </summary>
    Private Sub menuRenameCategory_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles RenameCategoryToolStripMenuItem.Click
        treeViewMain.SelectedNode.BeginEdit()
    End Sub

    Private Sub menuRenameInfo_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles RenameInfoToolStripMenuItem.Click
        treeViewMain.SelectedNode.BeginEdit()
    End Sub

    Private Sub menuRenameProduct_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles RenameProductToolStripMenuItem.Click
        treeViewMain.SelectedNode.BeginEdit()
    End Sub

    Private Sub menuEditMeta_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles EditMetaToolStripMenuItem.Click
        ' Meta data is looked up in the shop file by the node's display text. The first three
        ' entries of the returned array fill the dialog, and only OK writes the result back under
        ' the same text.
        Dim infopageInfo() As String = GetXml.GetMetaForInfopage(GoApplication.ShopData.GetFileName(True), treeViewMain.SelectedNode.Text)
        Dim dia As New Dialogs.EditMeta(infopageInfo(0), infopageInfo(1), infopageInfo(2))
        If dia.ShowDialog = DialogResult.OK Then
            GetXml.SetMetaForInfopage(dia.GetMetaData, GoApplication.ShopData.GetFileName(True), treeViewMain.SelectedNode.Text)
        End If
    End Sub

    Private Sub menuAddLink(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles AddLinkToolStripMenuItem.Click
        ' The drop handler reads only the links tree's selection and never its arguments, so the
        ' node of the tree's selected item is selected there and Nothing is passed for both.
        treeviewlinks.SelectedNode = ShopHelper.SearchForNode(treeviewlinks.Nodes(0), treeViewMain.SelectedNode.Tag)
        list_chosen_links_DragDrop(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Delete from the context menu reuses the delete button's handler with no arguments.
    ''' </summary>
    Private Sub menuItemDelete(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles DeleteLinksToolStripMenuItem.Click
        buttonLinkDelete_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Acts as a toggle: an expanded node collapses, otherwise it expands one level.
    ''' </summary>
    Private Sub menuExpandNode_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles ExpandToolStripMenuItem.Click, TreeExpandToolStripMenuItem.Click
        If treeViewMain.SelectedNode.IsExpanded Then
            treeViewMain.SelectedNode.Collapse()
        Else
            treeViewMain.SelectedNode.Expand()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, but expanding opens every level below the node, while collapsing stays the
    ''' same.
    ''' </summary>
    Private Sub menuExpandAllNode_Click(ByVal sender As System.Object, ByVal args As System.EventArgs) Handles ExpandAllToolStripMenuItem.Click, TreeExpandAllToolStripMenuItem.Click
        If treeViewMain.SelectedNode.IsExpanded Then
            treeViewMain.SelectedNode.Collapse()
        Else
            treeViewMain.SelectedNode.ExpandAll()
        End If
    End Sub

    ''' <summary>
    ''' Removes any context menu assigned to the form itself.
    ''' </summary>
    Private Sub removeContextMenu(ByVal sender As System.Object, ByVal args As System.Windows.Forms.MouseEventArgs)
        Me.ContextMenu = Nothing
    End Sub

    Private Sub Btn_SetDefaultTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetDefaultTax.Click
        ' Uses the first selected tax row: its name from the first column and its rate from the
        ' second, normalized to two decimal places, become the shop defaults. Nothing happens
        ' without a selection.
        If list_tax.SelectedIndices.Count > 0 Then
            Dim tmp_TaxName As String = list_tax.SelectedItems.Item(0).Text
            Dim tmp_Tax As String = ShopHelper.Decimalise2Places(list_tax.SelectedItems.Item(0).SubItems(1).Text)

            'set as default
            GoApplication.ShopData.SetDefaultTaxName(tmp_TaxName)
            GoApplication.ShopData.SetDefaultTaxRate(tmp_Tax)

            Edit()

            ' The button stays disabled after the default is set.
            Btn_SetDefaultTax.Enabled = False
        End If
    End Sub
#End Region

#Region " FCK Parser Thread Code "

    ''' <summary>
    ''' Backgroundworker to parse fckeditor
    ''' </summary>
    Private WithEvents _backgroundEditor As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' The extractor is kept in _Editor and also passed as the worker's argument, so DoWork gets
    ''' the same object. RunWorkerAsync needs _backgroundEditor set and not already busy, or it
    ''' throws.
    ''' </summary>
    Private Sub StartEditorThread()
        _Editor = New FCKExtract
        _backgroundEditor.RunWorkerAsync(_Editor)
    End Sub

    'executes on separate thread
    Private Sub _backgroundEditor_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _backgroundEditor.DoWork
        ' Runs on a pool thread. An exception from Go is caught by the worker and handed to
        ' RunWorkerCompleted as e.Error.
        Dim extractor As FCKExtract = CType(e.Argument, FCKExtract)
        extractor.Go()
    End Sub

    'executes on main thread when background task finished
    Private Sub _backgroundEditor_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _backgroundEditor.RunWorkerCompleted
        ' Back on the UI thread, an error is only reported. The extractor reference is then
        ' released and the worker disposed whether or not it failed.
        If e.Error IsNot Nothing Then
            SFASK.AskQuestion(e.Error.Message, "Editor Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        _Editor = Nothing
        _backgroundEditor.Dispose()
    End Sub

#End Region

#Region "call once"
    ''' <summary>
    ''' This code will be called once, when a shop is loaded for the first time. 
    ''' We can not call this code once when the form loads as we may not know the current working directory
    ''' </summary>
    Friend Sub LoadShopDataOnce()

        ' The extractor starts first and runs while the rest of this setup continues on the UI
        ' thread.
        StartEditorThread()

        'load themes
        Dim tmp_ThemeFolder As String = GoApplication.StartupPath & "\themes"
        ' GetDirectories throws when the themes folder under the startup path is missing, and that
        ' stops the rest of the setup.
        Dim tmpFolders() As String = IO.Directory.GetDirectories(tmp_ThemeFolder)

        'Load language into combobox
        ComboBoxItem1.Items.Clear()
        ' Every available language becomes an item, and the one equal to the current language is
        ' selected.
        For Each itm As String In Language.Language.availableLanguages
            Dim newitem As New DevComponents.Editors.ComboItem With {.Text = itm}
            ComboBoxItem1.Items.Add(newitem)
            If itm = Language.Language.currentLanguage Then
                ComboBoxItem1.SelectedItem = newitem
            End If
        Next

        ' Only folders that contain images\screenshot.jpg become gallery buttons, and others are
        ' skipped without notice.
        For Each _themeCandidate As String In tmpFolders
            If IO.File.Exists(_themeCandidate & "\images\screenshot.jpg") Then

                Dim tmpButton As New DevComponents.DotNetBar.ButtonItem(_themeCandidate.Remove(0, _themeCandidate.LastIndexOf("\") + 1))
                ' Backslashes are swapped for the platform's separator before the screenshot is
                ' loaded as the button image.
                tmpButton.Image = New Bitmap((_themeCandidate & "\images\screenshot.jpg").Replace("\"c, IO.Path.DirectorySeparatorChar))
                tmpButton.ImageFixedSize = New Size(108, 108)
                tmpButton.FixedSize = New Size(116, 116)
                tmpButton.Tooltip = _themeCandidate
                tmpButton.ImagePosition = DevComponents.DotNetBar.eImagePosition.Bottom
                tmpButton.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
                ' The caption is the whole text of theme.info when that file exists, else the
                ' folder name. Captions over 18 characters are cut to 18 plus '...', so a
                ' 25-character name shows its first 18 characters and the dots.
                If IO.File.Exists(_themeCandidate & "\theme.info") Then
                    Dim st As New IO.StreamReader(_themeCandidate & "\theme.info")
                    tmpButton.Text = st.ReadToEnd
                    st.Close()
                    st = Nothing
                Else
                    tmpButton.Text = _themeCandidate.Remove(0, _themeCandidate.LastIndexOf("\") + 1)
                End If
                If tmpButton.Text.Length > 18 Then
                    tmpButton.Text = tmpButton.Text.Substring(0, 18) & "..."
                End If
                ' The tag is rebuilt from the themes folder and the folder's own name, while the
                ' tooltip keeps the path as enumerated.
                tmpButton.Tag = tmp_ThemeFolder & "\" & IO.Path.GetFileName(_themeCandidate)
                GalleryContainerThemes.SubItems.Add(tmpButton)
                AddHandler tmpButton.Click, AddressOf ThemeButtonClick
                AddHandler tmpButton.MouseDown, AddressOf ThemeButtonMouseDown
            End If
        Next
        tmpFolders = Nothing

        ' Get previous shops
        Dim tmpPreviousShops As ArrayList = GlobalSettingsData.GetLastShops
        ' The list is indexed 0 to 3 directly, so it must hold at least four entries.
        ButtonPrevious1.Tag = tmpPreviousShops(0).ToString
        ButtonPrevious2.Tag = tmpPreviousShops(1).ToString
        ButtonPrevious3.Tag = tmpPreviousShops(2).ToString
        ButtonPrevious4.Tag = tmpPreviousShops(3).ToString
        ' A button is shown, captioned with the name read from its shop file, only when its path
        ' is non-empty and the file still exists, otherwise it is hidden. And evaluates both
        ' sides, but File.Exists on an empty path returns false.
        If Not ButtonPrevious1.Tag.ToString.Equals("") And IO.File.Exists(ButtonPrevious1.Tag.ToString) Then
            ButtonPrevious1.Text = GetXml.GetNameFromXML(tmpPreviousShops(0).ToString)
            ButtonPrevious1.Visible = True
        Else
            ButtonPrevious1.Visible = False
        End If

        If Not ButtonPrevious2.Tag.ToString.Equals("") And IO.File.Exists(ButtonPrevious2.Tag.ToString) Then
            ButtonPrevious2.Text = GetXml.GetNameFromXML(tmpPreviousShops(1).ToString)
            ButtonPrevious2.Visible = True

        Else
            ButtonPrevious2.Visible = False
        End If
        If Not ButtonPrevious3.Tag.ToString.Equals("") And IO.File.Exists(ButtonPrevious3.Tag.ToString) Then
            ButtonPrevious3.Text = GetXml.GetNameFromXML(tmpPreviousShops(2).ToString)
            ButtonPrevious3.Visible = True

        Else
            ButtonPrevious3.Visible = False
        End If
        If Not ButtonPrevious4.Tag.ToString.Equals("") And IO.File.Exists(ButtonPrevious4.Tag.ToString) Then
            ButtonPrevious4.Text = GetXml.GetNameFromXML(tmpPreviousShops(3).ToString)
            ButtonPrevious4.Visible = True

        Else
            ButtonPrevious4.Visible = False
        End If

        ' Each dock is passed right before its panel container, with an empty second argument
        ' throughout, and the advanced dock is passed alone.
        SetTag(Me, "")

        SetTag(DockTree, "")
        SetTag(PanelTree, "")

        SetTag(DockPublish2, "")
        SetTag(PanelDockContainer9, "")

        SetTag(DockTheme, "")
        SetTag(PanelDockContainer10, "")

        SetTag(DockFTP, "")
        SetTag(PanelDockContainer11, "")

        SetTag(DockMain, "")
        SetTag(PanelMain, "")

        SetTag(DockShipping, "")
        SetTag(PanelShipping, "")

        SetTag(DockOptions, "")
        SetTag(PanelOptions, "")

        SetTag(DockLinks, "")
        SetTag(PanelLinks, "")

        SetTag(DockOrderViewer, "")
        SetTag(PanelOrderViewer, "")

        SetTag(DockAdvance, "")

        ' Each column header is passed with its own name as the last argument, while the label
        ' below is called without one.
        Sf4Reflection.SetText(column_cart, "Text", "Fred", "Shop", "column_cart")
        Sf4Reflection.SetText(column_percent, "Text", "Fred", "Shop", "column_percent")
        Sf4Reflection.SetText(column_set_price, "Text", "Fred", "Shop", "column_set_price")
        Sf4Reflection.SetText(column_tax_name, "Text", "Fred", "Shop", "column_tax_name")
        Sf4Reflection.SetText(column_tax_value, "Text", "Fred", "Shop", "column_tax_value")
        Sf4Reflection.SetText(column_zone, "Text", "Fred", "Shop", "column_zone")
        Sf4Reflection.SetText(ColumnHeader1, "Text", "Fred", "Shop", "ColumnHeader1")
        Sf4Reflection.SetText(columnLinkItemMainForm, "Text", "Fred", "Shop", "columnLinkItemMainForm")
        Sf4Reflection.SetText(columnLinksToMainForm, "Text", "Fred", "Shop", "columnLinksToMainForm")
        Sf4Reflection.SetText(columnOptionName, "Text", "Fred", "Shop", "columnOptionName")
        Sf4Reflection.SetText(columnOptionValue, "Text", "Fred", "Shop", "columnOptionValue")

        Sf4Reflection.SetText(labelItem8, "Text", "Fred", "Shop")
        ' The tree's menus (and the controls again).
        SetAllTags("")

        SetTag(ItemContainer3, "")
        SetTag(ItemContainer5, "")

        ' The quick access toolbar layout is set from a fixed, comma-separated list of button
        ' names.
        RibbonControl1.QatLayout = "0,ButtonNew,ButtonOpen,ButtonSave,ButtonArchive,ButtonSFHome"

        ' create the key if absent and store the startup path
        Dim startupkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\PelraDex", True)
        ' OpenSubKey returns Nothing when the key is absent. The key is then created under
        ' Software and reopened writable, since the key CreateSubKey returns is closed at once.
        If startupkey Is Nothing Then
            startupkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            startupkey.CreateSubKey("PelraDex").Close()
            startupkey.Close()
            startupkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\PelraDex", True)
        End If
        ' The value is rewritten on every call and stored as a string, then the key is closed.
        startupkey.SetValue("StartUpPath", Application.StartupPath, Microsoft.Win32.RegistryValueKind.String)
        startupkey.Close()

    End Sub
#End Region

End Class
