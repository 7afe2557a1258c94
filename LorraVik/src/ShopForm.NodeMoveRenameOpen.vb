' Reorders category and product nodes under one parent in treeViewMain and saves the new order,
' either to the shop or to the parent category's file. It also completes tree label edits by
' creating new categories, products and info pages or by renaming existing ones, and it opens the
' dock panel for a category, product or info file. Apart from placeholder tags such as "new
' category", a node's Tag holds a file path, and the file name after the last backslash decides
' the node's kind: "sh" marks the shop, "ca" a category, "pr" a product, and an "info" ending an
' info page. The move routines compare node indexes with the count of "ca" children, so they
' expect categories to come before products among a parent's children. The Load routines clear
' GoApplication.LoadingComplete while a panel is found or built, and set it again after
' NewestPanel registers the panel.
Imports System.IO
Imports PelradexLibrary
Imports LorraVik.Classes
Imports SF4ThemeManager

Partial Public Class ShopForm
    Inherits SF4BaseForm

    ''' <summary>
    ''' Swaps the selected category with its next sibling, then saves the category order. The bottom
    ''' is the last "ca" child, not the last child. For example, with three categories followed by
    ''' two products, TotalCategoryNodes is 3, so a node at index 2 only gets focus back, while a
    ''' node at index 0 moves to index 1.
    ''' </summary>
    Private Sub MoveCategoryDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim node As TreeNode = treeViewMain.SelectedNode
        Dim currentIndex As Integer = node.Index
        Dim currentParent As TreeNode = node.Parent
        Dim TotalNodes As Integer = 0
        Dim TotalCategoryNodes As Integer = 0
        ' Counts all children and the category children. The category count is used only as the
        ' stop index, so the check is right only while categories fill the first positions.
        For Each childNode As TreeNode In node.Parent.Nodes
            Dim tempName As String = childNode.Tag.ToString
            tempName = tempName.Remove(0, tempName.LastIndexOf("\") + 1)
            TotalNodes += 1
            If tempName.StartsWith("ca") Then
                TotalCategoryNodes += 1
            End If
        Next
        If currentIndex = TotalCategoryNodes - 1 Then
            treeViewMain.Select()
            Exit Sub
        End If
        ' The swap rebuilds the whole child list instead of moving one node. The current children
        ' are copied, written into a second array with two positions exchanged, and then the
        ' collection is cleared and filled again.
        Dim sourceNodes(TotalNodes - 1) As TreeNode
        Dim destNodes(TotalNodes - 1) As TreeNode
        For i As Integer = 1 To TotalNodes
            sourceNodes(i - 1) = node.Parent.Nodes(i - 1)
        Next
        ' Positions before the selected node are copied unchanged. When currentIndex is 0, this
        ' loop runs zero times.
        For i As Integer = 0 To currentIndex - 1
            destNodes(i) = sourceNodes(i)
        Next
        destNodes(currentIndex) = sourceNodes(currentIndex + 1)
        destNodes(currentIndex + 1) = sourceNodes(currentIndex)
        For i As Integer = currentIndex + 2 To TotalNodes - 1
            destNodes(i) = sourceNodes(i)
        Next
        currentParent.Nodes.Clear()
        currentParent.Nodes.AddRange(destNodes)
        ' sourceNodes(currentIndex) is the node that was selected, so the selection follows it to
        ' its new position, and Select gives focus back to the tree.
        treeViewMain.SelectedNode = sourceNodes(currentIndex)
        treeViewMain.Select()
        ' The parent decides which file keeps the order. Under the shop node, the category list
        ' goes to ShopData; otherwise it goes into the parent category's file. An empty parent tag
        ' skips saving, so the new order exists only in the tree.
        Dim tag As String = treeViewMain.SelectedNode.Parent.Tag.ToString
        Dim b As ArrayList = New ArrayList()
        If tag <> "" Then
            tag = tag.Remove(0, tag.LastIndexOf("\") + 1)
            If tag.StartsWith("sh") Then
                For Each n As TreeNode In currentParent.Nodes
                    Dim s As String = n.Tag.ToString
                    s = s.Remove(0, s.LastIndexOf("\") + 1)
                    If s.StartsWith("ca") Then
                        ' Stored names are file names without ".xml", listed in the new tree
                        ' order. For example, a tag ending in "\ca12.xml" is stored as "ca12".
                        b.Add(s.Replace(".xml", ""))
                    End If
                Next
                ' The reordered names are handed to ShopData, and then the shop file is saved.
                GoApplication.ShopData.SetCategories(b)
                GoApplication.ShopData.Save(True)
            Else
                ' The parent is a category, so the file named by its Tag path receives the
                ' subcategory order.
                Dim cd As CategoryData = New CategoryData(CType(currentParent.Tag, String))
                For Each n As TreeNode In currentParent.Nodes
                    Dim s As String = n.Tag.ToString
                    s = s.Remove(0, s.LastIndexOf("\") + 1)
                    If s.StartsWith("ca") Then
                        b.Add(s.Replace(".xml", ""))
                    End If
                Next
                cd.SetCategories(b)
                cd.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swaps the selected product with its previous sibling and saves the product order into the
    ''' parent category. Products are expected right after the categories, so the first product sits
    ''' at index TotalCategoryNodes. For example, with two categories and three products, index 2
    ''' cannot move up, and index 3 swaps with index 2.
    ''' </summary>
    Private Sub MoveProductUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim node As TreeNode = treeViewMain.SelectedNode
        Dim currentIndex As Integer = node.Index
        Dim currentParent As TreeNode = node.Parent
        Dim TotalNodes As Integer = 0
        Dim TotalCategoryNodes As Integer = 0
        For Each childNode As TreeNode In node.Parent.Nodes
            Dim tempName As String = childNode.Tag.ToString
            tempName = tempName.Remove(0, tempName.LastIndexOf("\") + 1)
            TotalNodes += 1
            If tempName.StartsWith("ca") Then
                TotalCategoryNodes += 1
            End If
        Next
        If currentIndex = TotalCategoryNodes Then
            treeViewMain.Select()
            Exit Sub
        End If
        Dim sourceNodes(TotalNodes - 1) As TreeNode
        Dim destNodes(TotalNodes - 1) As TreeNode
        For i As Integer = 1 To TotalNodes
            sourceNodes(i - 1) = node.Parent.Nodes(i - 1)
        Next
        ' The prefix up to currentIndex - 2 is copied only when it exists. For currentIndex 1, the
        ' swap itself fills positions 0 and 1.
        If currentIndex > 1 Then
            For i As Integer = 0 To currentIndex - 2
                destNodes(i) = sourceNodes(i)
            Next
        End If
        ' The selected node drops into currentIndex - 1, and its predecessor takes currentIndex.
        ' The remaining nodes are copied as they are.
        destNodes(currentIndex - 1) = sourceNodes(currentIndex)
        destNodes(currentIndex) = sourceNodes(currentIndex - 1)
        For i As Integer = currentIndex + 1 To TotalNodes - 1
            destNodes(i) = sourceNodes(i)
        Next
        currentParent.Nodes.Clear()
        currentParent.Nodes.AddRange(destNodes)
        treeViewMain.SelectedNode = sourceNodes(currentIndex)
        treeViewMain.Select()
        Dim tag As String = treeViewMain.SelectedNode.Parent.Tag.ToString
        Dim b As ArrayList = New ArrayList()
        If tag <> "" Then
            tag = tag.Remove(0, tag.LastIndexOf("\") + 1)
            ' Only "pr" children are collected, so categories under the same parent do not enter
            ' the saved product list. In this routine the parent is always treated as a category
            ' file.
            Dim cd As CategoryData = New CategoryData(CType(currentParent.Tag, String))
            For Each n As TreeNode In currentParent.Nodes
                Dim s As String = n.Tag.ToString
                s = s.Remove(0, s.LastIndexOf("\") + 1)
                If s.StartsWith("pr") Then
                    b.Add(s.Replace(".xml", ""))
                End If
            Next
            cd.SetProducts(b)
            cd.Save()
        End If
    End Sub

    ''' <summary>
    ''' Swaps the selected product with its next sibling. The bottom is the last child overall
    ''' (TotalNodes - 1), because products follow categories. For example, with five children, index
    ''' 4 only gets focus back, and index 3 trades places with index 4.
    ''' </summary>
    Private Sub MoveProductDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim node As TreeNode = treeViewMain.SelectedNode
        Dim currentIndex As Integer = node.Index
        Dim currentParent As TreeNode = node.Parent
        Dim TotalNodes As Integer = 0
        Dim TotalCategoryNodes As Integer = 0
        For Each childNode As TreeNode In node.Parent.Nodes
            Dim tempName As String = childNode.Tag.ToString
            tempName = tempName.Remove(0, tempName.LastIndexOf("\") + 1)
            TotalNodes += 1
            If tempName.StartsWith("ca") Then
                TotalCategoryNodes += 1
            End If
        Next
        If currentIndex = TotalNodes - 1 Then
            treeViewMain.Select()
            Exit Sub
        End If
        Dim sourceNodes(TotalNodes - 1) As TreeNode
        Dim destNodes(TotalNodes - 1) As TreeNode
        For i As Integer = 1 To TotalNodes
            sourceNodes(i - 1) = node.Parent.Nodes(i - 1)
        Next

        For i As Integer = 0 To currentIndex - 1
            destNodes(i) = sourceNodes(i)
        Next
        destNodes(currentIndex) = sourceNodes(currentIndex + 1)
        destNodes(currentIndex + 1) = sourceNodes(currentIndex)
        For i As Integer = currentIndex + 2 To TotalNodes - 1
            destNodes(i) = sourceNodes(i)
        Next
        currentParent.Nodes.Clear()
        currentParent.Nodes.AddRange(destNodes)
        treeViewMain.SelectedNode = sourceNodes(currentIndex)
        treeViewMain.Select()

        Dim tag As String = treeViewMain.SelectedNode.Parent.Tag.ToString
        Dim b As ArrayList = New ArrayList()
        If tag <> "" Then
            tag = tag.Remove(0, tag.LastIndexOf("\") + 1)

            ' The product order is saved to the parent category's file as file names without
            ' ".xml", in the new tree order.
            Dim cd As CategoryData = New CategoryData(CType(currentParent.Tag, String))
            For Each n As TreeNode In currentParent.Nodes
                Dim s As String = n.Tag.ToString
                s = s.Remove(0, s.LastIndexOf("\") + 1)
                If s.StartsWith("pr") Then
                    b.Add(s.Replace(".xml", ""))
                End If
            Next
            cd.SetProducts(b)
            cd.Save()
        End If
    End Sub

    ''' <summary>
    ''' Completes an in-place rename. The new text arrives in args.Label, which is Nothing when the
    ''' edit was cancelled or left unchanged. While this handler runs, the node's Text still holds
    ''' the previous label, and setting CancelEdit keeps that label. Placeholder tags mark nodes
    ''' that were just added for a new category, product or info page, and this handler is where
    ''' those items are actually created.
    ''' </summary>
    Private Sub treeViewMain_AfterLabelEdit(ByVal sender As Object, ByVal args As System.Windows.Forms.NodeLabelEditEventArgs) Handles treeViewMain.AfterLabelEdit
        Dim tempnode As TreeNode = treeViewMain.SelectedNode
        ' With no usable label, the info and layout root nodes show the same error and keep their
        ' text. A placeholder node that was never named is removed, so no half-created item stays
        ' in the tree.
        If args.Label Is Nothing OrElse args.Label.Equals("") Then
            If tempnode.Text = ShopHelper.getRefToInfoNode.Text Then
                Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/info_page_node_edit", "errors", "caption")
                Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/info_page_node_edit", "errors", "content")
                SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                args.CancelEdit = True
                Exit Sub
            End If
            If tempnode.Text = ShopHelper.getRefToLayoutNode.Text Then
                Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/info_page_node_edit", "errors", "caption")
                Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/info_page_node_edit", "errors", "content")
                SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                args.CancelEdit = True
                Exit Sub
            End If
            If tempnode.Tag Is Nothing Then
                args.CancelEdit = True
                Exit Sub
            End If
            If (tempnode.Tag.ToString.Equals("new category")) OrElse (tempnode.Tag.ToString.Equals("new product")) OrElse (tempnode.Tag.ToString.Equals("new info")) Then
                tempnode.Remove()
            End If
            Exit Sub
        End If
        ' Dots are removed from the current text before it is compared with the info root's text.
        ' A match means the info root itself is being renamed, and that rename is refused.
        tempnode.Text = tempnode.Text.Replace(".", "")
        If tempnode.Text = ShopHelper.getRefToInfoNode.Text Then
            Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/info_page_node_edit", "errors", "caption")
            Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/info_page_node_edit", "errors", "content")
            SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            args.CancelEdit = True
            Exit Sub
        End If
        ' Both branches create the new category. The add-product button is also enabled only when
        ' the parent is not the shop.
        If tempnode.Tag.ToString.Equals("new category") Then
            Dim _tag As String = tempnode.Parent.Tag.ToString
            If _tag <> "" Then _tag = _tag.Remove(0, _tag.LastIndexOf("\") + 1)
            If _tag.StartsWith("sh") Then
                CreateCategory(tempnode, args.Label)
            Else
                CreateCategory(tempnode, args.Label)
                buttonAddProduct.Enabled = True
            End If
            ' After each creation, the shop file is saved and Repopulate_Links is called, the same
            ' as in the other creation branches.
            SaveShop(GoApplication.ShopData.GetFileName(True))
            Repopulate_Links()
        ElseIf tempnode.Tag.ToString.Equals("new product") Then
            CreateProduct(tempnode, args.Label)
            ' After a product is created, both add buttons are disabled.
            buttonAddProduct.Enabled = False
            buttonAddCategory.Enabled = False
            SaveShop(GoApplication.ShopData.GetFileName(True))
            Repopulate_Links()
        ElseIf tempnode.Tag.ToString.Equals("new info") Then
            ' Info page names must be unique among the info root's children. On a clash, a warning
            ' shows the name in place of PARSEME, the placeholder node is dropped and the edit is
            ' cancelled.
            For Each tn As TreeNode In ShopHelper.getRefToInfoNode.Nodes
                If tn.Text.Equals(args.Label) Then
                    Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/create_info_page", "errors", "caption")
                    Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/create_info_page", "errors", "content")
                    content = content.Replace("PARSEME", args.Label)
                    SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tempnode.Remove()
                    treeViewMain.Nodes.Remove(tempnode)
                    args.CancelEdit = True
                    Exit Sub
                End If
            Next
            CreateInfoPage(tempnode, args.Label)
            SaveShop(GoApplication.ShopData.GetFileName(True))
            Repopulate_Links()
        Else
            ' For an existing node, the file name in its tag decides which kind of rename follows.
            Dim _tag As String = tempnode.Tag.ToString
            _tag = _tag.Remove(0, _tag.LastIndexOf("\") + 1)
            If _tag.EndsWith("info") Then
                ' A rename to a name that another info page already uses is refused before any
                ' file is touched.
                For Each tn As TreeNode In ShopHelper.getRefToInfoNode.Nodes
                    If tn.Text.Equals(args.Label) Then
                        Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/existing_info_page", "errors", "caption")
                        Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/existing_info_page", "errors", "content")
                        content = content.Replace("PARSEME", args.Label)
                        SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        args.CancelEdit = True
                        Exit Sub
                    End If
                Next
                Dim _oldfilename As String = tempnode.Tag.ToString
                ' The new file goes in the shop's file path, named by the label plus ".info". For
                ' example, the label "Delivery" gives GetFilePath + "Delivery.info".
                Dim _newfilename As String = GoApplication.ShopData.GetFilePath + args.Label + ".info"
                ' A failed move only shows a warning; the shop's info page entry and the node's
                ' tag are still updated afterwards.
                Try
                    File.Move(
                        _oldfilename,
                        _newfilename
                    )
                Catch e As Exception
                    SFASK.AskQuestion(_oldfilename + " File is missing", "Warning", MessageBoxButtons.OK)
                End Try
                ' tempnode.Text still holds the old label at this point, so it is passed as the
                ' old name alongside the new label for the /shop/infopages entry.
                ShopHelper.RenameInfoPage(GoApplication.ShopData.GetFileName(True), "/shop/infopages", args.Label, tempnode.Text)
                ' The tag has to point at the moved file so that later opens and renames use the
                ' new path.
                tempnode.Tag = _newfilename
                Repopulate_Links()
            ElseIf _tag.StartsWith("sh") And _tag.EndsWith(".xml") Then
                RenameShop(tempnode, args)
                Repopulate_Links()
            ElseIf _tag.StartsWith("ca") And _tag.EndsWith(".xml") Then
                ' A category rename keeps the same file. Only the name stored inside the file
                ' changes, with dots removed, and LoadCategory then shows that category's panel.
                ' Any error from LoadCategory is ignored.
                If args.Label Is Nothing Then
                    Exit Sub
                End If
                Dim _cat As CategoryData = New CategoryData(tempnode.Tag.ToString)
                _cat.SetName(args.Label.Replace(".", ""))
                _cat.Save()
                Try
                    LoadCategory(tempnode.Tag.ToString)
                Catch e As Exception
                End Try
                Repopulate_Links()
            ElseIf _tag.StartsWith("pr") And _tag.EndsWith(".xml") Then
                If args.Label Is Nothing Then
                    Exit Sub
                End If
                ' A product rename also keeps the file and stores the dot-free name inside it. Any
                ' error from the LoadProduct call after it is ignored.
                Dim _prod As ProductData = New ProductData(tempnode.Tag.ToString)
                _prod.SetName(args.Label.Replace(".", ""))
                _prod.Save()
                Try
                    LoadProduct(tempnode.Tag.ToString)
                Catch e As Exception

                End Try
                Repopulate_Links()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the dock panel for a category file, and builds one when GoCategories does not report
    ''' it as available. If it is available, the panel is looked up in "Bar2" by the category's bar
    ''' name. If that lookup throws, any bar with that name is made visible and no panel is built,
    ''' so NewestPanel receives Nothing. A new panel is built only when no bar matches.
    ''' </summary>
    Private Sub LoadCategory(ByVal _pathAndFileName As String)
        GoApplication.LoadingComplete = False
        ' Doubled backslashes are collapsed before the path is used for lookup. For example,
        ' "C:\\shop\\ca1.xml" becomes "C:\shop\ca1.xml".
        _pathAndFileName = _pathAndFileName.Replace("\\", "\")
        Dim Available As Boolean = GoCategories.IsAvailable(_pathAndFileName)
        Dim _barCat As DevComponents.DotNetBar.DockContainerItem = Nothing
        If Not Available Then
            _barCat = NewCategoryPanel(_pathAndFileName)
            ShowCategoryPanel(_barCat)
        Else
            Dim myCat As CategoryData = GoCategories.GetCategory(_pathAndFileName)
            Try
                _barCat = DotNetBarManager1.Bars.Item("Bar2").Items(myCat.GetBarName)
                ShowCategoryPanel(_barCat)
            Catch ex As Exception
                ' The name is tested once for each item of each bar, so a bar with no items never
                ' matches. Exit Try leaves the whole search and skips building a new panel.
                For Each _bar In GoApplication.DotNetBar.Bars
                    For Each _item In _bar.items
                        If _bar.name = myCat.GetBarName Then
                            _bar.visible = True
                            Exit Try
                        End If
                    Next
                Next
                _barCat = NewCategoryPanel(_pathAndFileName)
                ShowCategoryPanel(_barCat)
            End Try
        End If
        GoApplication.NewestPanel(_pathAndFileName, _barCat)
        GoApplication.LoadingComplete = True
    End Sub

    Friend Function SaveAllProducts() As Boolean

    End Function

    ''' <summary>
    ''' Switches the form cursor between the wait cursor and the default cursor.
    ''' </summary>
    Friend Sub WaitCursor(ByVal _wait As Boolean)
        If _wait Then
            Me.Cursor = Cursors.WaitCursor
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as LoadCategory, but for products, using GoProducts and the product's
    ''' bar name as the item key.
    ''' </summary>
    Friend Sub LoadProduct(ByVal _pathAndFileName As String)

        GoApplication.LoadingComplete = False
        _pathAndFileName = _pathAndFileName.Replace("\\", "\")
        Dim Available As Boolean = GoProducts.IsAvailable(_pathAndFileName)
        Dim _barProduct As DevComponents.DotNetBar.DockContainerItem = Nothing
        If Not Available Then
            _barProduct = NewProductPanel(_pathAndFileName)
            ShowproductPanel(_barProduct)
        Else
            Dim myProduct As ProductData = GoProducts.GetProduct(_pathAndFileName)
            Try
                _barProduct = DotNetBarManager1.Bars.Item("Bar2").Items(myProduct.GetBarName)
                ShowproductPanel(_barProduct)
            Catch ex As Exception
                For Each _bar In GoApplication.DotNetBar.Bars
                    For Each _item In _bar.items
                        If _bar.name = myProduct.GetBarName.ToString Then
                            _bar.visible = True
                            Exit Try
                        End If
                    Next
                Next
                _barProduct = NewProductPanel(_pathAndFileName)
                ShowproductPanel(_barProduct)
            End Try
        End If
        GoApplication.NewestPanel(_pathAndFileName, _barProduct)
        GoApplication.LoadingComplete = True
    End Sub

    ''' <summary>
    ''' Follows the same flow for info pages, except that the panel key is the info file name
    ''' returned by GetFileName(False).
    ''' </summary>
    Friend Sub LoadInfo(ByVal _pathAndFileName As String)
        GoApplication.LoadingComplete = False
        _pathAndFileName = _pathAndFileName.Replace("\\", "\")
        Dim Available As Boolean = GoInfo.IsAvailable(_pathAndFileName)
        Dim _barInfo As DevComponents.DotNetBar.DockContainerItem = Nothing
        If Not Available Then
            _barInfo = NewInfoPanel(_pathAndFileName)
            ShowInfoPanel(_barInfo)
        Else
            Dim myInfo As InfoData = GoInfo.GetInfo(_pathAndFileName)
            Try
                _barInfo = DotNetBarManager1.Bars.Item("Bar2").Items(myInfo.GetFileName(False))
                ShowInfoPanel(_barInfo)
            Catch ex As Exception
                For Each _bar In GoApplication.DotNetBar.Bars
                    For Each _item In _bar.items
                        If _bar.name = myInfo.GetFileName(False) Then
                            _bar.visible = True
                            Exit Try
                        End If
                    Next
                Next
                _barInfo = NewInfoPanel(_pathAndFileName)
                ShowCategoryPanel(_barInfo)
            End Try
        End If
        GoApplication.NewestPanel(_pathAndFileName, _barInfo)
        GoApplication.LoadingComplete = True
    End Sub

    ''' <summary>
    ''' Builds a dock item that holds a ProductPanel for the given product file and adds it to
    ''' "Bar2" before the product is loaded. The item's Text, Tag and Name all come from
    ''' GoProducts.CurrentProduct's name, read after GetProduct runs with the panel.
    ''' </summary>
    Friend Function NewProductPanel(ByVal _XMLFILE As String) As DevComponents.DotNetBar.DockContainerItem
        Dim x As New DevComponents.DotNetBar.DockContainerItem
        Dim p As ProductData
        Dim pnp As ProductPanel = New ProductPanel
        pnp = New ProductPanel
        Sf4Reflection.DuplicateDimensionsData(DockProduct, x)
        x.Image = My.Resources.product_page
        x.Visible = True
        DotNetBarManager1.Bars.Item("Bar2").Items.Add(x)
        p = GoProducts.GetProduct(_XMLFILE, pnp)
        x.Text = GoProducts.CurrentProduct.GetName
        x.Tag = GoProducts.CurrentProduct.GetName
        x.Name = GoProducts.CurrentProduct.GetName
        pnp.Product = p
        ' The product is linked to GoApplication.CurrentTreeNode before LoadProduct fills the
        ' panel. The item gets the panel as its control only after tags and docking are set.
        pnp.Product.SetNode(GoApplication.CurrentTreeNode)
        pnp.LoadProduct()
        pnp.SetAllTags(GoProducts.CurrentProduct.GetName)
        pnp.Dock = DockStyle.Fill
        x.Control = pnp
        Return x
    End Function

End Class
