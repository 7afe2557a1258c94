' Drives the shop editor window: start-up and shutdown, the shipping-zone editor, and the shop
' tree's mouse, label-edit and selection events. Tree nodes carry a file path in their Tag, and
' most tree handlers cut that path down to its file name and branch on its prefix ("sh", "ca",
' "pr") and ending (".xml", ".info") to decide which buttons, menu items and loaders apply.
' LoadZone fills the zone controls and keeps the zone object in the title box's Tag, which
' saveZoneDetails later fills from the controls and passes to the shared shop data. Selecting a
' node stores its two-letter prefix in the up/down buttons' Tags, which the move handlers read to
' choose between a category and a product move. MoveCategoryUp reorders sibling nodes and saves
' the new category order to the parent shop or category file.
Imports System.IO

Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Xml

Imports LorraVik.SF4BaseForm
Imports LorraVik.ModuleFile
Partial Public Class ShopForm
    Inherits SF4BaseForm

#Region "Declarations"
    'Used to skip the minimize and move the screen into the center when first launching the SF

    'Strings

#End Region

#Region "Form Functions"
    Private Sub LoadZone(ByVal _index As Integer)
        ' The zone is fetched from the shared shop data by position, so _index must be a valid
        ' zone index there.
        Dim zone As Classes.ZoneDetails = GoApplication.ShopData.getZoneByIndex(_index)

        ' SetZoneType maps the policy string onto the five pricing radio buttons; an unknown or
        ' "none" policy shows as per-item pricing.
        SetZoneType(zone.policy)

        Me.text_zone_title.Text = zone.getTitle()
        ' The zone shown is the one its details are saved to, whatever its title box then holds.
        Me.text_zone_title.Tag = zone
        ' The cost group caption follows the title, e.g. a zone titled "Europe" gives "Europe
        ' costs".
        Me.group_zone_costs.Text = Me.text_zone_title.Text & " costs"
        Me.text_zone_description.Text = zone.getDescription()
        Me.combo_shipping_tax.Text = zone.getTaxRate
        Me.check_splic_item.Checked = zone.isItemSpliced
        Me.check_splic_basket.Checked = zone.isBasketSpliced
        ' Each value goes through its string form into Decimal; a NumericUpDown throws
        ' ArgumentOutOfRangeException when given a value outside its Minimum..Maximum, so zone
        ' values must fit the controls' ranges.
        Me.up_down_zone_max_thresh.Value = Decimal.Parse(zone.getMaxThreshold.ToString)
        Me.up_down_zone_max_price.Value = Decimal.Parse(zone.getMaxPrice.ToString)
        Me.up_down_zone_min_price.Value = Decimal.Parse(zone.getMinPrice.ToString)
        Me.check_zone_enable.Checked = zone.getEnabled
        Me.check_zone_tax_exempt.Checked = zone.getTaxExempt

        Dim weights As ArrayList = zone.getWeights
        Dim weightValues As ArrayList = zone.getWeightValues
        weights = Nothing
        weightValues = Nothing


        If Me.list_zones.Items.Count > 0 Then
            Dim index As Integer = 0
            If Not Sf4firstLoad Then
                Try
                    index = Me.list_zones.SelectedItems(0).Index
                Catch ex As Exception
                    index = 0
                End Try
            End If

        End If
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order, so the earliest checked button in this chain wins; the
    ''' strings are the same ones SetZoneType accepts, so a saved value loads back to the same
    ''' button.
    ''' </summary>
    Private Function GetZoneType() As String
        ' Returns the type of zone pricing currently selected by user
        Dim _Policy As String

        If Me.radioPerItem.Checked Then
            _Policy = "peritem"
        ElseIf Me.radioPerCart.Checked Then
            _Policy = "perbasket"
        ElseIf Me.radioPercent.Checked Then
            _Policy = "perpercent"
        ElseIf Me.radiobyweight.Checked Then
            _Policy = "perweight"
        ElseIf Me.radioCartbyweight.Checked Then
            _Policy = "percartweight"
        Else
            ' "none" comes back only when no pricing button is checked; shown again through
            ' SetZoneType it appears as per-item, so a later save stores "peritem".
            _Policy = "none"
        End If

        Return _Policy
    End Function


    ''' <summary>
    ''' Every case sets all five buttons explicitly, one True and four False, so the shown state
    ''' never depends on what was checked before.
    ''' </summary>
    Private Sub SetZoneType(ByVal _policy As String)
        ' Sets the displayed zone pricing to user
        Select Case _policy

            Case "peritem"
                radioPerItem.Checked = True
                radioPerCart.Checked = False
                radioPercent.Checked = False
                radiobyweight.Checked = False
                radioCartbyweight.Checked = False

            Case "perbasket"
                radioPerItem.Checked = False
                radioPerCart.Checked = True
                radioPercent.Checked = False
                radiobyweight.Checked = False
                radioCartbyweight.Checked = False

            Case "perpercent"
                radioPerItem.Checked = False
                radioPerCart.Checked = False
                radioPercent.Checked = True
                radiobyweight.Checked = False
                radioCartbyweight.Checked = False

            Case "perweight"
                radioPerItem.Checked = False
                radioPerCart.Checked = False
                radioPercent.Checked = False
                radiobyweight.Checked = True
                radioCartbyweight.Checked = False

            Case "percartweight"
                radioPerItem.Checked = False
                radioPerCart.Checked = False
                radioPercent.Checked = False
                radiobyweight.Checked = False
                radioCartbyweight.Checked = True

            ' "none" and any unrecognised string fall back to per-item, e.g. a policy of "flat"
            ' loads as per-item and is then saved back as "peritem".
            Case "none"
                radioPerItem.Checked = True
                radioPerCart.Checked = False
                radioPercent.Checked = False
                radiobyweight.Checked = False
                radioCartbyweight.Checked = False

            Case Else
                radioPerItem.Checked = True
                radioPerCart.Checked = False
                radioPercent.Checked = False
                radiobyweight.Checked = False
                radioCartbyweight.Checked = False

        End Select
    End Sub

    ''' <summary>
    ''' With no zone row selected, a new zone is built from the title. Otherwise the zone is
    ''' the one LoadZone last showed (kept in the title box's Tag), not the selected row.
    ''' </summary>
    Private Sub saveZoneDetails()
        Dim zone As Classes.ZoneDetails

        ' With nothing selected in the zone list, the title text becomes the new zone's name and
        ' the remaining details come from the controls below.
        If list_zones.SelectedIndices.Count = 0 Then
            zone = New Classes.ZoneDetails(Me.text_zone_title.Text)
        Else
            ' With a row selected, LoadZone must already have stored a zone in Tag, because every
            ' setter below is called on whatever object Tag holds.
            zone = Me.text_zone_title.Tag

        End If

        ' The policy is read back from the radio buttons via GetZoneType, the reverse of what
        ' LoadZone showed through SetZoneType.
        zone.policy = GetZoneType()
        zone.setDescription(Me.text_zone_description.Text)
        zone.setEnabled(Me.check_zone_enable.Checked)
        zone.setTaxExempt(Me.check_zone_tax_exempt.Checked)
        zone.setTaxRate(Me.combo_shipping_tax.Text)
        ' The up-down values go through their string form into Double, the reverse of the Decimal
        ' parse in LoadZone.
        zone.setMaxThreshold(Double.Parse(Me.up_down_zone_max_thresh.GetValue.ToString))
        zone.setMaxPrice(Double.Parse(Me.up_down_zone_max_price.GetValue.ToString))
        zone.setMinPrice(Double.Parse(Me.up_down_zone_min_price.GetValue.ToString))

        ' The filled zone, new or the one LoadZone showed, is handed to the shared shop data here.
        GoApplication.ShopData.UpdateZone(zone)
    End Sub

#End Region

#Region "Form Events"
    Private Sub ShopForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled whenever TidyShop returns False, which keeps the window open; a
        ' True result lets it close.
        If Not TidyShop() Then e.Cancel = True
    End Sub

    Private Sub ShopForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the year test on today's date succeeds, the form only shows the expired label,
        ' brings itself forward and sets the status; none of the language, temp-folder, tree or
        ' shop loading below runs.
        If DateTime.Today.Year > 2007 Then
            Me.LabelExpired.Visible = True
            Me.Opacity = 100
            ShowMeOnTheTop()
            SetStatus(0)
            ' Sf4firstLoad is cleared only on this path; the full load below leaves it as it was.
            Sf4firstLoad = False
        Else
            Me.Opacity = 0
            'this makes it look like the application starts in the center of the screen and that
            'we don't see it moving

            languageClass = New Language.Language
            ' The path ends in the lower-cased language name followed by "_", so it is a file-name
            ' prefix rather than a folder.
            ShopForm.language_path = GoApplication.StartupPath & "\config\languages\" & _
                Language.Language.currentLanguage.ToLower & "_"

            'Clean up previous temp files like all previews
            Dim TempPath As String = System.IO.Path.GetTempPath & "Pelradex4"
            ' Everything under the Pelradex4 temp folder is removed on every start. A file
            ' held open there makes Directory.Delete throw and the load stops.
            If Directory.Exists(TempPath) Then
                Directory.Delete(TempPath, True)
            End If
            ' The folder is recreated empty, so later code starts with an empty temp area.
            Directory.CreateDirectory(TempPath)

            'code just for the treeview

            GoApplication.Shophelper = New LorraVik.Classes.ShopHelper
            ' One image list serves the tree and the options list, so an image index means the
            ' same picture in both.
            treeViewMain.ImageList = MainImageList
            treeViewMain.SetImageList(MainImageList)
            listOptions.LargeImageList = MainImageList

            Me.PanelMain.BringToFront()

            ' Shared shop data is loaded before the last used shop is opened into the tree, when the
            ' selector's "Open shop automatically on load" (persist.xml shop_restore) is on.
            LoadShopDataOnce()

            ' IIf evaluates both branches, so GetLastLoadedShop runs even when restore is off;
            ' with shop_restore other than "1" LoadShop gets an empty name.
            LoadShop(IIf(GetXml.GetXmlNodeValue(Classes.ShopHelper.PersistFile, "/persist/shop_restore") = "1", Classes.GlobalSettingsData.GetLastLoadedShop, ""))
            ShowMeOnTheTop()
        End If
    End Sub

#End Region

#Region "Button Click"

    Private Sub buttonimagepath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonimagepath.Click
        Try
        Catch ex As Exception

        End Try

        ' Only an OK result copies the chosen folder into the default image path box and calls
        ' Edit; cancelling leaves the box unchanged.
        If Me.Folderimagepath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtdefaultimagepath.Text = Me.Folderimagepath.SelectedPath
            Edit()
        End If
    End Sub

#End Region

#Region "TreeView Events"

    Private Sub treeViewMain_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeViewMain.BeforeLabelEdit
        ' Label edits are refused for the five "related" image kinds, and otherwise only for nodes
        ' whose Tag contains home.info; every other node can be renamed in place.
        Select Case e.Node.ImageIndex
            Case SF4Image.catrelated
                ' fühlt sich beschissen an ist aber nur ein Label
                e.CancelEdit = True

            Case SF4Image.prorelated
                ' fühlt sich beschissen an ist aber nur ein Label
                e.CancelEdit = True

            Case SF4Image.shoprelated
                e.CancelEdit = True

            Case SF4Image.installrelated
                ' fühlt sich beschissen an ist aber nur ein Label
                e.CancelEdit = True

            Case SF4Image.otherrelated
                e.CancelEdit = True

            Case Else
                ' Tag is called late-bound here, so nodes reaching this branch need a non-Nothing
                ' Tag.
                If e.Node.Tag.contains("home.info") Then
                    e.CancelEdit = True
                End If
        End Select

    End Sub

    ' refreshes the properties of the buttons to avoid logic in multiple places
    Friend Sub RefreshAddButtons()
        ' Works from the selected node; the MouseUp handler repeats the same rules for the node
        ' under the pointer.
        Dim node As TreeNode = treeViewMain.SelectedNode
        If (node Is Nothing) Then
            'Do nothing if no node is selected
        ElseIf node Is Classes.ShopHelper.getRefToLayoutNode() Then
            buttonAddInfo.Enabled = False
            buttonAddCategory.Enabled = False
            buttonAddProduct.Enabled = False
        ElseIf node.Tag Is Nothing Then
            buttonAddInfo.Enabled = True
            buttonAddCategory.Enabled = False
            buttonAddProduct.Enabled = False
        Else
            Dim _tag As String = node.Tag.ToString
            ' Cuts the tag down to its file name: "C:\shops\s1\ca12.xml" becomes "ca12.xml"; with
            ' no backslash LastIndexOf gives -1, so nothing is removed.
            _tag = _tag.Remove(0, _tag.LastIndexOf("\") + 1)
            If _tag.StartsWith("sh") And _tag.EndsWith(".xml") Then
                buttonAddInfo.Enabled = False
                buttonAddCategory.Enabled = True
                buttonAddProduct.Enabled = False
            ElseIf _tag.StartsWith("ca") And _tag.EndsWith(".xml") Then
                ' A category for which GoCategories.IsAvailable returns True gets no add buttons
                ' and the product button shows the exclude image, repainted at once; otherwise the
                ' category may take subcategories and products and the normal product image
                ' returns.
                If GoCategories.IsAvailable(node.Tag.ToString) Then
                    buttonAddInfo.Enabled = False
                    buttonAddCategory.Enabled = False
                    buttonAddProduct.Enabled = False
                    buttonAddProduct.Image = My.Resources.blue_triangle_exclude
                    buttonAddProduct.Refresh()
                Else
                    buttonAddInfo.Enabled = False
                    buttonAddCategory.Enabled = True
                    buttonAddProduct.Enabled = True
                    buttonAddProduct.Image = My.Resources.product_page
                End If
            ElseIf _tag.StartsWith("pr") OrElse _tag.EndsWith(".info") Then
                ' Products and info pages get no add buttons; a tag matching no branch leaves the
                ' buttons as they were.
                buttonAddInfo.Enabled = False
                buttonAddCategory.Enabled = False
                buttonAddProduct.Enabled = False
            End If
        End If
    End Sub

    ' refreshes the properties of the buttons to avoid logic in multiple places
    Private Sub treeViewMain_MouseUp(ByVal sender As Object, ByVal args As MouseEventArgs) Handles treeViewMain.MouseUp
        ' The node under the pointer is used, which need not be the selected node.
        Dim node As TreeNode = treeViewMain.GetNodeAt(args.X, args.Y)
        If (node Is Nothing) Then
            'Do nothing if no node is selected
        ElseIf node Is Classes.ShopHelper.getRefToLayoutNode() Then
            buttonAddInfo.Enabled = False
            buttonAddCategory.Enabled = False
            buttonAddProduct.Enabled = False
        ElseIf node.Tag Is Nothing Then
            buttonAddInfo.Enabled = True
            buttonAddCategory.Enabled = False
            buttonAddProduct.Enabled = False
        Else
            Dim _tag As String = node.Tag.ToString
            _tag = _tag.Remove(0, _tag.LastIndexOf("\") + 1)

            If _tag.StartsWith("sh") And _tag.EndsWith(".xml") Then
                buttonAddInfo.Enabled = False
                buttonAddCategory.Enabled = True
                buttonAddProduct.Enabled = False
            ElseIf _tag.StartsWith("ca") And _tag.EndsWith(".xml") Then
                If GoCategories.IsAvailable(node.Tag.ToString) Then
                    buttonAddInfo.Enabled = False
                    buttonAddCategory.Enabled = False
                    buttonAddProduct.Enabled = False
                    buttonAddProduct.Image = My.Resources.blue_triangle_exclude
                    buttonAddProduct.Refresh()
                Else
                    buttonAddInfo.Enabled = False
                    buttonAddCategory.Enabled = True
                    buttonAddProduct.Enabled = True
                    buttonAddProduct.Image = My.Resources.product_page
                End If
            ElseIf _tag.StartsWith("pr") OrElse _tag.EndsWith(".info") Then
                buttonAddInfo.Enabled = False
                buttonAddCategory.Enabled = False
                buttonAddProduct.Enabled = False
            End If
        End If

    End Sub


    Private Sub treeViewMain_MouseDown(ByVal sender As Object, ByVal args As MouseEventArgs) Handles treeViewMain.MouseDown
        ' Only right clicks are handled; the node under the pointer is selected first so the menu
        ' commands act on it, and a click on empty space clears the selection and stops here.
        If (args.Button = Windows.Forms.MouseButtons.Right) Then
            Dim node As TreeNode
            node = treeViewMain.GetNodeAt(args.X, args.Y)

            treeViewMain.SelectedNode = node

            If node Is Nothing Then
                Return
            End If

            ' A node without Tag keeps "", which matches none of the prefix tests, so only the
            ' node-text checks below can attach a menu for it.
            Dim _tag As String = "" 'initialized to "" to avoid a compiler warning

            If node.Tag Is Nothing Then
            Else
                _tag = node.Tag.ToString
                _tag = _tag.Remove(0, _tag.LastIndexOf("\") + 1)
            End If

            'default
            ExcludeToolStripMenuItem.Visible = False
            ' The other items show on the nodes their handlers serve.
            Dim isCategory As Boolean = _tag.StartsWith("ca") And _tag.EndsWith(".xml")
            Dim isProduct As Boolean = _tag.StartsWith("pr") And _tag.EndsWith(".xml")
            ' Info pages are recognised by their parent being the info root node, not by their
            ' tag.
            Dim isInfoPage As Boolean = node.Parent Is Classes.ShopHelper.getRefToInfoNode
            NewCategoryToolStripMenuItem.Visible = _tag.StartsWith("sh") And _tag.EndsWith(".xml")
            NewInfoToolStripMenuItem.Visible = node Is Classes.ShopHelper.getRefToInfoNode
            HeaderToolStripMenuItem.Visible = node.Text.Equals("Header")
            FooterToolStripMenuItem.Visible = node.Text.Equals("Footer")
            NewProductToolStripMenuItem.Visible = isCategory
            TreeNewCategoryToolStripMenuItem.Visible = isCategory
            RenameCategoryToolStripMenuItem.Visible = isCategory
            RenameProductToolStripMenuItem.Visible = isProduct
            RenameInfoToolStripMenuItem.Visible = isInfoPage
            EditMetaToolStripMenuItem.Visible = isInfoPage
            AddLinkToolStripMenuItem.Visible = isCategory Or isProduct Or isInfoPage
            DeleteLinksToolStripMenuItem.Visible = isCategory Or isProduct Or isInfoPage
            ' The four expand items show only for nodes that have children.
            For Each item As ToolStripMenuItem In {ExpandToolStripMenuItem, ExpandAllToolStripMenuItem, TreeExpandToolStripMenuItem, TreeExpandAllToolStripMenuItem}
                item.Visible = node.Nodes.Count > 0
            Next

            If _tag.StartsWith("pr") And _tag.EndsWith(".xml") Then
                ExcludeToolStripMenuItem.Visible = True

                ' Selected image index 20 marks an excluded product, so the item offers "Include";
                ' any other index offers "Exclude".
                If node.SelectedImageIndex = 20 Then
                    ' is excluded
                    ExcludeToolStripMenuItem.Image = My.Resources.product_page
                    ExcludeToolStripMenuItem.Text = "Include"
                Else
                    ExcludeToolStripMenuItem.Image = My.Resources.blue_triangle_exclude
                    ExcludeToolStripMenuItem.Text = "Exclude"
                End If
                DeleteToolStripMenuItem.Image = My.Resources.product_page

                ' Products, categories and info files get TreeMenu; the shop file and the named
                ' structural nodes get ContextMenuStrip1.
                treeViewMain.ContextMenuStrip = TreeMenu

            ElseIf _tag.StartsWith("ca") And _tag.EndsWith(".xml") Then
                ExcludeToolStripMenuItem.Visible = False
                DeleteToolStripMenuItem.Image = My.Resources.category_icon
                treeViewMain.ContextMenuStrip = TreeMenu
            ElseIf _tag.StartsWith("sh") And _tag.EndsWith(".xml") Then
                ExcludeToolStripMenuItem.Visible = False
                treeViewMain.ContextMenuStrip = ContextMenuStrip1

            ElseIf node.Text.Equals(GoApplication.ShopData.GetName) Then
                ' These comparisons against the shop name and the fixed texts "Header", "Footer",
                ' "Left", "Right", "Info Pages" and "Layout Pages" are exact and case-sensitive.
                treeViewMain.ContextMenuStrip = ContextMenuStrip1

            ElseIf node.Text.Equals("Header") Then
                treeViewMain.ContextMenuStrip = ContextMenuStrip1

            ElseIf node.Text.Equals("Footer") Then
                treeViewMain.ContextMenuStrip = ContextMenuStrip1

            ElseIf node.Text.Equals("Left") Then
                treeViewMain.ContextMenuStrip = ContextMenuStrip1

            ElseIf node.Text.Equals("Right") Then
                treeViewMain.ContextMenuStrip = ContextMenuStrip1

            ElseIf node.Text.Equals("Info Pages") Then
                treeViewMain.ContextMenuStrip = ContextMenuStrip1

            ElseIf node.Text.Equals("Layout Pages") Then
                treeViewMain.ContextMenuStrip = ContextMenuStrip1

            ElseIf _tag.EndsWith("info") Then ' this is the default
                DeleteToolStripMenuItem.Image = My.Resources.info_page
                treeViewMain.ContextMenuStrip = TreeMenu
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the selected node: categories are loaded and toggled open or shut, products loaded,
    ''' and info or layout pages opened in the info editor.
    ''' </summary>
    Private Sub treeViewMain_DoubleClick(ByVal sender As Object, ByVal args As System.EventArgs) Handles treeViewMain.DoubleClick
        Dim _tag As String

        Dim node As TreeNode
        Try
            node = treeViewMain.SelectedNode
        Catch ex As Exception
            Return
        End Try

        If node Is Nothing Then
            'Do nothing if no node is selected
            Return
        End If


        If node.Tag Is Nothing Then
            'treat info node as empty like (only possible)
            If node.Text.Equals(Classes.ShopHelper.getRefToInfoNode.Text) Then
                Return
            End If
            Dim Caption As String = languageClass.GetXmlNodeText("/language/unkown_tree_node", "errors", "caption")
            Dim Content As String = languageClass.GetXmlNodeText("/language/unkown_tree_node", "errors", "content")
            Content = Content.Replace("PARSEME", node.Text)
            SFASK.AskQuestion(Content, Caption, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            _tag = node.Tag.ToString
            _tag = _tag.Remove(0, _tag.LastIndexOf("\") + 1)

            ' Double-clicking the shop file itself does nothing.
            If _tag.StartsWith("sh") And _tag.EndsWith(".xml") Then

            ElseIf _tag.StartsWith("ca") And _tag.EndsWith(".xml") Then
                Dim isExpanded As Boolean
                ' The expanded state is captured before LoadCategory runs and the node is then set
                ' to the opposite, so each double-click flips it.
                isExpanded = node.IsExpanded
                LoadCategory(node.Tag.ToString)
                If Not isExpanded Then
                    node.Expand()
                Else
                    node.Collapse()
                End If

            ElseIf _tag.StartsWith("pr") And _tag.EndsWith(".xml") Then
                ' LoadProduct and LoadCategory take the full path from Tag, not the cut-down file
                ' name.
                LoadProduct(node.Tag.ToString) ' init daten (image laden)

            ElseIf node.Parent.Text.Equals(Classes.ShopHelper.getRefToInfoNode.Text) _
                Or node.Parent.Text.Equals(Classes.ShopHelper.getRefToLayoutNode.Text) Then
                'start info editor

                Dim _info As String = node.Tag.ToString

                _info = _info.Remove(0, _info.LastIndexOf("\") + 1)

                ' home.info is mapped to index.info in the shop folder, e.g. folder "D:\shop"
                ' gives "D:\shop\index.info"; every other page uses its full tag path.
                If _info.Equals("home.info") Then
                    _info = GoApplication.ShopData.GetFilePath & "\index.info"
                Else
                    _info = node.Tag.ToString
                End If

                ' An existing file opens directly; a missing left.info or right.info is first
                ' created from the matching template in config\templates, and any other missing
                ' file only yields a "Cannot Find File" message.
                If File.Exists(_info) Then
                    LoadInfo(_info)

                ElseIf _info = GoApplication.ShopData.GetFilePath & "left.info" Or _
                    _info = GoApplication.ShopData.GetFilePath & "right.info" Then
                    Dim _file As String = GoApplication.ShopData.GetFilePath & "\"
                    Dim _sw As IO.StreamWriter
                    Dim _sr As IO.StreamReader
                    Dim _templates As String = GoApplication.StartupPath & _
                        "\config\templates\"

                    If _info = GoApplication.ShopData.GetFilePath & "left.info" Then
                        Try
                            ' File.CreateText creates or overwrites the pane file, which is filled
                            ' with the whole left.dat template before LoadInfo opens it.
                            _sw = File.CreateText(_file & "left.info")
                            _sr = New IO.StreamReader(_templates & "left.dat")
                            _sw.Write(_sr.ReadToEnd)
                            _sw.Close()
                            _sr.Close()
                            LoadInfo(_info)
                        Catch ex As Exception
                            ' On failure the writer is closed if it was opened, and the user sees
                            ' the not-found message.
                            If _sw IsNot Nothing Then _sw.Close()
                            SFASK.AskQuestion("Cannot Find File", "The file " & _info & " does not exist")
                        End Try
                    Else
                        Try
                            _sw = File.CreateText(_file & "right.info")
                            _sr = New IO.StreamReader(_templates & "right.dat")
                            _sw.Write(_sr.ReadToEnd)
                            _sw.Close()
                            _sr.Close()
                            LoadInfo(_info)
                        Catch ex As Exception
                            If _sw IsNot Nothing Then _sw.Close()
                            SFASK.AskQuestion("Cannot Find File", "The file " & _info & " does not exist")
                        End Try

                    End If
                    _sw = Nothing
                    _sr = Nothing

                Else
                    SFASK.AskQuestion("Cannot Find File", "The file " & _info & " does not exist")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the title label and the up/down buttons for the new selection, and records the node
    ''' as current unless the tree is loading.
    ''' </summary>
    Private Sub treeViewMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeViewMain.AfterSelect
        Try
            ' A node with no Tag makes ToString throw NullReferenceException, which the Catch
            ' turns into the "no tag" state: buttons disabled and both Tags set to "XX".
            Dim _tag As String = treeViewMain.SelectedNode.Tag.ToString

            ' An empty Tag leaves the title and buttons as the previous selection set them.
            If _tag <> "" Then
                ' vorne abschneiden
                _tag = _tag.Remove(0, _tag.LastIndexOf("\") + 1)
                ' labelShopTitle shopimage shop -> assign Pelradextitle name infos
                labelShopTitle.Text = _tag & " - " & GoApplication.ShopData.GetName

                ' Only category and product files can be moved, so only they enable the up/down
                ' buttons.
                If (_tag.StartsWith("ca") Or _tag.StartsWith("pr")) And _tag.EndsWith(".xml") Then
                    CatUp.Enabled = True
                    CatDown.Enabled = True
                Else
                    CatUp.Enabled = False
                    CatDown.Enabled = False
                End If

                If (_tag.StartsWith("ca") Or _tag.StartsWith("pr")) And _tag.EndsWith(".xml") Then
                    ' Both buttons carry the same two-letter prefix, "ca" or "pr", which
                    ' MoveUp_Click and Movedown_Click read to pick the move; "XX" marks anything
                    ' else.
                    CatUp.Tag = _tag.Substring(0, 2)
                    CatDown.Tag = _tag.Substring(0, 2)
                Else
                    CatUp.Tag = "XX"
                    CatDown.Tag = "XX"
                End If
            End If

        Catch ex As Exception
            CatUp.Enabled = False
            CatDown.Enabled = False
            CatUp.Tag = "XX"
            CatDown.Tag = "XX"
            labelShopTitle.Text = "no tag - " & GoApplication.ShopData.GetName
        End Try

        ' While TreeLoading is set, selections raised by building the tree do not replace
        ' CurrentTreeNode; the remembered node is scrolled back into view instead.
        If Not GoApplication.TreeLoading Then
            GoApplication.CurrentTreeNode = e.Node
        Else
            EnsureNodeIsVisible(GoApplication.CurrentTreeNode)
        End If
    End Sub


#End Region

#Region "MoveUpDown"

    Private Sub MoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CatUp.Click
        ' A "ca" tag moves a category; anything else, including "pr", goes to the product move.
        If CatUp.Tag = "ca" Then
            MoveCategoryUp(sender, e)
        Else
            MoveProductUp(sender, e)
        End If
    End Sub

    Private Sub Movedown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CatDown.Click
        ' CatUp and CatDown always receive the same Tag in treeViewMain_AfterSelect, so reading
        ' CatUp's Tag gives the same choice as CatDown's.
        If CatUp.Tag = "ca" Then
            MoveCategoryDown(sender, e)
        Else
            MoveProductDown(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Swaps the selected node with the sibling above it and saves the new category order; the
    ''' selected node needs a parent and every sibling a non-Nothing Tag.
    ''' </summary>
    Private Sub MoveCategoryUp(ByVal sender As Object, ByVal e As System.EventArgs)
        'get current position of node
        'get parent of this node
        Dim selectednode As TreeNode = treeViewMain.SelectedNode
        Dim nPos As Integer = selectednode.Index
        Dim newcategories As System.Collections.ArrayList

        Dim _backupnodes() As TreeNode
        Dim _nodes() As TreeNode
        Dim i As Integer
        Dim parentFile As String
        Dim parent As TreeNode = selectednode.Parent
        Dim iPos As Integer = 0
        Dim nCat As Integer = 0
        Dim nPro As Integer = 0
        Dim Tag As String
        Dim bTag As String
        Dim _node As TreeNode

        ' iPos ends as the number of siblings, which sizes the two arrays below.
        For Each _node In selectednode.Parent.Nodes
            Tag = _node.Tag.ToString
            Tag = Tag.Remove(0, Tag.LastIndexOf("\") + 1)
            iPos = iPos + 1
            If Tag.StartsWith("ca") Then
                nCat = nCat + 1
            Else
                nPro = nPro + 1
            End If
        Next

        ' The first child cannot move up, so the handler only refocuses the tree and returns.
        If nPos = 0 Then
            treeViewMain.Select()
            Exit Sub
        End If

        ReDim _nodes(iPos - 1)
        ReDim _backupnodes(iPos - 1)

        For i = 1 To iPos
            _nodes(i - 1) = selectednode.Parent.Nodes(i - 1)
        Next

        ' Example: siblings A, B, C, D with C selected give nPos 2 and iPos 4; the backup gets A,
        ' then C and B swapped into slots 1 and 2, then D, giving A, C, B, D.
        If nPos > 1 Then
            For i = 0 To nPos - 2
                _backupnodes(i) = _nodes(i)
            Next
        End If
        _backupnodes(nPos - 1) = _nodes(nPos)
        _backupnodes(nPos) = _nodes(nPos - 1)
        For i = nPos + 1 To iPos - 1
            _backupnodes(i) = _nodes(i)
        Next
        ' The parent's children are replaced wholesale by the reordered array.
        parent.Nodes.Clear()
        parent.Nodes.AddRange(_backupnodes)

        ' _nodes(nPos) is the node that was selected, now one place higher, so the selection
        ' follows it.
        treeViewMain.SelectedNode = _nodes(nPos)
        treeViewMain.Select()

        ' The parent's Tag decides where the order is saved; an empty Tag saves nothing and the
        ' change stays only in the tree.
        parentFile = treeViewMain.SelectedNode.Parent.Tag.ToString

        newcategories = New ArrayList()
        If parentFile <> "" Then
            parentFile = parentFile.Remove(0, parentFile.LastIndexOf("\") + 1)

            ' save the new tree
            If parentFile.StartsWith("sh") Then
                ' Under the shop file the new order is written through ShopData.SetCategories and
                ' then Save(True).
                Dim _n As TreeNode
                For Each _n In parent.Nodes
                    bTag = _n.Tag.ToString
                    bTag = bTag.Remove(0, bTag.LastIndexOf("\") + 1)
                    If bTag.StartsWith("ca") Then
                        ' Only category children are listed, by file name without ".xml", so
                        ' "ca12.xml" is stored as "ca12"; products are left out.
                        newcategories.Add(bTag.Replace(".xml", ""))
                    End If
                Next

                GoApplication.ShopData.SetCategories(newcategories)
                GoApplication.ShopData.Save(True)
            Else
                ' Under a category, a CategoryData is built from the parent's full tag path, given
                ' the same category list and saved.
                Dim cat As Classes.CategoryData = New Classes.CategoryData(CStr(parent.Tag))
                Dim _n As TreeNode
                For Each _n In parent.Nodes
                    bTag = _n.Tag.ToString
                    bTag = bTag.Remove(0, bTag.LastIndexOf("\") + 1)
                    If bTag.StartsWith("ca") Then
                        newcategories.Add(bTag.Replace(".xml", ""))
                    End If
                Next

                cat.SetCategories(newcategories)
                cat.Save()
            End If
        End If
    End Sub

#End Region

End Class
