' Handles deletion of categories, products and info pages from the shop tree, drag-and-drop moving
' or copying of products and categories within that tree, and a set of smaller editor controls for
' links and shipping zones. Each tree node's Tag holds a file path, and the prefix ("ca", "pr",
' "sh") and extension (".xml", ".info") of the file name decide what the node stands for. Deletion
' first asks the shop form and any open editors of direct children to save. It then removes data
' links, files and cached connections through GoCategories, GoProducts and GoApplication.ShopData,
' and only after that removes the tree node. During a drag, DragOver selects the node under the
' pointer so that DragDrop can read its target from SelectedNode, and DragDrop changes the data
' through GoApplication before updating the tree to match.
Imports DevComponents.DotNetBar
Imports LorraVik.Classes
Imports PelradexLibrary
Imports SF4Library
Imports SF4Library.Core

Partial Public Class ShopForm
    Inherits SF4BaseForm

    ''' <summary>
    ''' Deletes whatever the selected tree node stands for. GoApplication.LoadingComplete is held
    ''' False for the whole operation and set back to True on every exit path, including each
    ''' cancelled save prompt. The shop form's own pending edits are offered for saving first, then
    ''' the open editors of the node's direct children; a Cancel at any of these prompts leaves data
    ''' and tree untouched.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim _isLoaded As Boolean
        ' _id is the path used for lookups and deletion, with doubled backslashes collapsed to
        ' single ones; _node_Tag below keeps the raw tag only so the file name can be extracted
        ' from it.
        Dim _id As String = treeViewMain.SelectedNode.Tag.ToString()
        Dim _node As TreeNode = treeViewMain.SelectedNode
        GoApplication.LoadingComplete = False

        '//remove backslashes
        _id = _id.Replace("\\", "\")
        Dim _node_Tag As String = treeViewMain.SelectedNode.Tag.ToString()

        If AskSave(False) = False Then
            GoApplication.LoadingComplete = True
            Exit Sub
        End If
        ' Runs after the form's own prompt, so the form is saved before any child editor asks.
        If Me.IsDependantInEditMode = False Then
            GoApplication.LoadingComplete = True
            Exit Sub
        End If

        If _node_Tag <> "" Then
            '//remove path
            _node_Tag = _node_Tag.Remove(0, _node_Tag.LastIndexOf("\") + 1)
            ' For a category file, an open editor must accept its save prompt, otherwise the whole
            ' delete is abandoned before any data changes.
            If _node_Tag.StartsWith("ca") And _node_Tag.EndsWith(".xml") Then
                _isLoaded = GoCategories.IsAvailable(_id)
                If _isLoaded = True Then
                    If GoCategories.GetPanel(_id) IsNot Nothing Then
                        If GoCategories.GetPanel(_id).AskSave(True) Then
                            GoCategories.DestroyPanel(_id)
                        Else
                            GoApplication.LoadingComplete = True
                            Exit Sub
                        End If
                    End If
                End If
                ' The node itself is passed because DeleteCategory reads both its parent and its
                ' children.
                DeleteCategory(_id, treeViewMain.SelectedNode)
            End If

            ' For a product file, the same rule applies: a cancelled editor prompt stops the
            ' delete before DeleteProduct runs.
            If _node_Tag.StartsWith("pr") And _node_Tag.EndsWith(".xml") Then
                _isLoaded = GoProducts.IsAvailable(_id)
                If _isLoaded = True Then
                    If GoProducts.GetPanel(_id) IsNot Nothing Then
                        If GoProducts.GetPanel(_id).AskSave(True) Then
                            GoProducts.DestroyPanel(_id)
                        Else
                            GoApplication.LoadingComplete = True
                            Exit Sub
                        End If
                    End If
                End If
                DeleteProduct(_id, treeViewMain.SelectedNode)
            End If

            ' An info page's open panel is closed without a save prompt before its file is
            ' removed.
            If _node_Tag.EndsWith(".info") Then
                _isLoaded = GoInfo.IsAvailable(_id)

                If _isLoaded = True Then
                    If GoInfo.GetPanel(_id) IsNot Nothing Then
                        GoInfo.DestroyPanel(_id)
                    End If
                End If
                DeleteInfoPage(_id, treeViewMain.SelectedNode)
            End If
        End If

        ' Selection moves to the next sibling, which is Nothing when the node is last, before the
        ' node and its whole subtree leave the tree, so the removed node does not stay selected.
        treeViewMain.SelectedNode = treeViewMain.SelectedNode.NextNode
        _node.Remove()

        GoApplication.LoadingComplete = True
    End Sub
    ''' <summary>
    ''' Unlinks a product from the category its tree node sits under. This happens only when the
    ''' node has a parent and the product can be fetched. The product drops its link to that
    ''' category, the category drops the product and is saved at once, and the product file is
    ''' deleted only when the product's OnlyChild flag is True and the file exists. The cached
    ''' connection is destroyed at the end in every case.
    ''' </summary>
    Private Sub DeleteProduct(ByVal _filename As String, ByVal _node As TreeNode)
        Dim _parent As TreeNode
        Dim _product As ProductData
        _product = GoProducts.GetProduct(_filename)
        If _node.Parent IsNot Nothing Then
            _parent = _node.Parent
            If _product IsNot Nothing Then
                ' The parent's Tag is the category's path, and the same value keys the
                ' GoCategories lookup below.
                _product.RemoveCategory(_parent.Tag, True)
                Dim _category As CategoryData
                _category = GoCategories.GetCategory(_parent.Tag)
                _category.RemoveProduct(_filename)
                _category.Save()
                If _product.OnlyChild.Equals(True) AndAlso (IO.File.Exists(_filename) = True) Then
                    GoProducts.DestroyConnection(_filename)
                    IO.File.Delete(_filename)
                End If
            End If
        End If
        GoProducts.DestroyConnection(_filename)
        _product = Nothing
    End Sub
    ''' <summary>
    ''' Deletes a category and, recursively, every category and product under its tree node. Child
    ''' panels are closed without asking, because the caller has already asked the editors of the
    ''' direct children. Tree nodes are left in place, since the caller removes the whole subtree
    ''' with one Remove, so the loop's collection does not change while it runs. For a node without
    ''' a parent, no data or file is removed and only the cached connection is dropped.
    ''' </summary>
    Private Sub DeleteCategory(ByVal _filename As String, ByVal _node As TreeNode)
        Dim _cat As CategoryData = GoCategories.GetCategory(_filename)

        If _node.Parent IsNot Nothing Then
            Dim _isLoaded As Boolean
            Dim _type As String
            Dim _node_parent As TreeNode = _node.Parent
            If _cat IsNot Nothing Then
                For Each child As TreeNode In _node.Nodes
                    If child.Tag IsNot Nothing Then
                        _type = child.Tag.ToString
                        ' The child's path for lookups has doubled backslashes collapsed, while
                        ' _type is cut down to the bare file name for the prefix test.
                        Dim _filename_child As String = _type.Replace("\\", "\")
                        _type = _type.Remove(0, _type.LastIndexOf("\") + 1)
                        ' Sub-categories recurse, so a nested tree is emptied depth first:
                        ' grandchildren are handled inside the child's own call before the child's
                        ' file is deleted.
                        If _type.StartsWith("ca") Then
                            _isLoaded = GoCategories.IsAvailable(_filename_child)
                            If _isLoaded = True Then
                                GoCategories.DestroyPanel(_filename_child)
                            End If
                            DeleteCategory(_filename_child, child)

                        End If
                        ' Each product goes through DeleteProduct with its child node, whose
                        ' parent is this category. The product is therefore unlinked from this
                        ' category, and its file is removed only under DeleteProduct's OnlyChild
                        ' rule.
                        If _type.StartsWith("pr") Then
                            _isLoaded = GoProducts.IsAvailable(_filename_child)
                            If _isLoaded = True Then
                                GoProducts.DestroyPanel(_filename_child)
                            End If
                            DeleteProduct(_filename_child, child)
                        End If
                    End If
                Next
                ' Unlinks this category from its container. A parent whose file name starts with
                ' "sh" is the shop, so the link is kept in ShopData; any other parent is a
                ' category and drops the link through its CategoryData.
                If _node_parent.Tag IsNot Nothing Then
                    Dim _text As String = _node_parent.Tag.Replace("\\", "\")
                    _text = _text.Remove(0, _text.LastIndexOf("\") + 1)
                    If _text.StartsWith("sh") Then
                        GoApplication.ShopData.RemoveCategory(_filename, True)
                    Else
                        _isLoaded = GoCategories.IsAvailable(_node_parent.Tag)
                        If _isLoaded = True Then
                            Dim _cat_parent As CategoryData = GoCategories.GetCategory(_node_parent.Tag)
                            _cat_parent.RemoveCategory(_filename, True)

                        Else
                            Dim _cat_parent As CategoryData = GoCategories.GetCategory(_node_parent.Tag)
                            _cat_parent.RemoveCategory(_filename, True)
                        End If
                    End If

                End If
            End If
            ' The connection is dropped before the file is deleted, so nothing cached refers to
            ' the file once it is gone.
            GoCategories.DestroyConnection(_filename)
            If IO.File.Exists(_filename) Then
                IO.File.Delete(_filename)
            End If
        End If

        GoCategories.DestroyConnection(_filename)
        _cat = Nothing
    End Sub
    ''' <summary>
    ''' Removes an info page's file if it is present and always drops its entry from ShopData, so a
    ''' page whose file is already missing is still unlisted.
    ''' </summary>
    Private Sub DeleteInfoPage(ByVal _filename As String, ByVal _node As TreeNode)
        If IO.File.Exists(_filename) Then
            IO.File.Delete(_filename)
        End If
        GoApplication.ShopData.RemoveInfoPage(_filename, True)
    End Sub
    ''' <summary>
    ''' Offers every open editor of the selected node's direct children a save prompt. It returns
    ''' False as soon as one is cancelled, so the caller aborts the delete, and returns True when
    ''' there are no children or every prompt is accepted. Deeper descendants are not asked here;
    ''' DeleteCategory closes their panels without a prompt.
    ''' </summary>
    Private Function IsDependantInEditMode() As Boolean
        'assumed that clicked on directory
        Dim _parentnode As TreeNode = treeViewMain.SelectedNode

        Dim _childFile As String = ""
        Dim _available As Boolean
        Dim _panel As CategoryPanel
        Dim _prod_panel As ProductPanel
        For Each child As TreeNode In _parentnode.Nodes
            If child.Tag IsNot Nothing Then
                ' child.Tag is used unchanged as the lookup key, with no backslash collapsing, and
                ' only its file name decides between category and product; any other prefix is
                ' skipped.
                _childFile = child.Tag.Remove(0, child.Tag.LastIndexOf("\") + 1)
                If _childFile.StartsWith("ca") Then
                    _available = GoCategories.IsAvailable(child.Tag)
                    If _available.Equals(True) Then
                        _panel = GoCategories.GetPanel(child.Tag)
                        If _panel IsNot Nothing Then
                            If _panel.AskSave(True) = False Then
                                Return False
                            End If
                        End If
                    End If
                End If
                If _childFile.StartsWith("pr") Then
                    _available = GoProducts.IsAvailable(child.Tag)
                    If _available.Equals(True) Then
                        _prod_panel = GoProducts.GetPanel(child.Tag)
                        If _prod_panel IsNot Nothing Then
                            If _prod_panel.AskSave(True) = False Then
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Enables the add-link button only for nodes whose image index is in the listed set, or for
    ''' any node whose text is exactly "Cart", which overrides the index test.
    ''' </summary>
    Private Sub treeviewlinks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeviewlinks.AfterSelect
        Dim _selectednode As TreeNode = treeviewlinks.SelectedNode
        Dim _IsActive As Boolean
        Dim _icon As Integer
        _icon = _selectednode.ImageIndex
        _IsActive = False
        Select Case _icon
            Case 2 'Info page
                _IsActive = True
            Case 3 'Category
                _IsActive = True
            Case 4 'product
                _IsActive = True
            Case 5 'Link (available when in shop section and popupwin section and check headers section
                _IsActive = True
            Case 7
                _IsActive = True
            Case 8
                _IsActive = True
            Case 12
                _IsActive = True
            Case 13
                _IsActive = True
            Case Else
                _IsActive = False
        End Select
        If _selectednode.Text = "Cart" Then _IsActive = True

        buttonLinkAdd.Enabled = _IsActive
    End Sub
    Private Sub HTMLControlChanged(ByVal sender As Object)
        Edit()
    End Sub
    Private Sub HTMLKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal _tagname As String)
    End Sub
    ''' <summary>
    ''' Panels that are not editors are always removed. When removal goes ahead, the control is
    ''' detached from its dock item before Dispose, so the item no longer holds a disposed control.
    ''' </summary>
    Private Sub Bar2_DockTabClosing(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.DockTabClosingEventArgs) Handles Bar2.DockTabClosing
        e.RemoveDockTab = True
        Dim oPanel As UserControl = TryCast(e.DockContainerItem.Control, UserControl)
        ' An editor asks to save and closes through its own CloseForm, which also drops it from its
        ' Go* cache; on Cancel it stays open (the tab is only hidden) with its edits.
        If TypeOf oPanel Is CategoryPanel OrElse TypeOf oPanel Is ProductPanel OrElse TypeOf oPanel Is InfoPanel Then e.RemoveDockTab = CObj(oPanel).AskSave(True)
        ' A cancelled editor keeps its control attached and is not disposed.
        If Not e.RemoveDockTab Then Exit Sub
        e.DockContainerItem.Control = Nothing
        'Dispose the panel object fully to avoid memory leaks
        If (Not oPanel Is Nothing) Then
            oPanel.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Closes a product's dock tab, found by the bar name that the product data reports. The usual
    ''' path looks up the item in Bar2, detaches and disposes its panel, then removes the item. If
    ''' any step throws, the code scans bars that have at least one item for one named like the
    ''' product's bar. The first match has its panel disposed and the whole bar removed, with its
    ''' own errors swallowed, and Exit Try ends the search.
    ''' </summary>
    Public Sub ProductPanelDestroy(ByVal _XMLFile As String)
        Dim _productdata As ProductData
        _productdata = GoProducts.GetProduct(_XMLFile)
        Dim container As DockContainerItem
        'Try to catch the form
        Dim oPanel As ProductPanel
        Try
            container = DotNetBarManager1.Bars("Bar2").Items(_productdata.GetBarName())
            oPanel = container.Control
            container.Control.Parent = Nothing
            container.Control = Nothing

            If (Not oPanel Is Nothing) Then
                oPanel.Dispose()
            End If
            DotNetBarManager1.Bars("Bar2").Items.Remove(_productdata.GetBarName())

        Catch _ex As Exception

            For Each _bar As Object In DotNetBarManager1.Bars
                If _bar.items IsNot Nothing Then
                    For Each _item As Object In _bar.items
                        If _bar.name = _productdata.GetBarName Then
                            Try
                                container = _bar
                                oPanel = container.Control
                                container.Control = Nothing
                                If (Not oPanel Is Nothing) Then
                                    oPanel.Dispose()
                                End If
                                DotNetBarManager1.Bars.Remove(_bar)
                            Catch _ex2 As Exception
                            End Try
                            Exit Try
                        End If
                    Next
                End If
            Next
        End Try
        ' A full collection, waiting for finalizers, and then running queued window messages makes
        ' the disposed panel's finalizers and pending UI work complete before the caller
        ' continues.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Typed carriage-return and line-feed keys are swallowed, which keeps the zone description on
    ''' one line.
    ''' </summary>
    Private Sub text_zone_description_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles text_zone_description.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Lf Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Typed periods are swallowed so they cannot enter the name; pasted text does not raise
    ''' KeyPress.
    ''' </summary>
    Private Sub text_name_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles text_name.KeyPress
        If e.KeyChar = "." Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Applies a drop to the data first and then mirrors it in the tree. Onto a category, a product
    ''' can be copied (linked) or moved, and a category can be moved but not copied. Onto a product,
    ''' only products can be copied or moved, and they go into that product's parent category. Every
    ''' other combination returns before the tree changes. For example, Ctrl-dragging pr3.xml onto
    ''' ca1.xml calls AddProductToCategory and then adds a clone of the node inside ca1.
    ''' </summary>
    Public Sub treeViewMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeViewMain.DragDrop
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then
            'if not valid drag source, ignore.
            Return
        End If
        'Allow a drop only in the target
        Dim DestTree As TreeView = CType(sender, TreeView)
        ' Get the currently selected node
        Dim draggednode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        Dim targetNode As TreeNode = DestTree.SelectedNode

        Dim _targettext As String
        Dim _selecttext As String

        If targetNode.Tag Is Nothing Then Exit Sub
        ' See which format the data is in.
        _targettext = targetNode.Tag.ToString.Substring(targetNode.Tag.ToString.LastIndexOf("\") + 1)
        _selecttext = draggednode.Tag.ToString.Substring(draggednode.Tag.ToString.LastIndexOf("\") + 1)

        If _targettext.StartsWith("ca") And _targettext.EndsWith(".xml") Then
            If e.Effect = DragDropEffects.Copy Then
                If _selecttext.StartsWith("ca") And _selecttext.EndsWith(".xml") Then
                    Exit Sub
                ElseIf _selecttext.StartsWith("pr") And _selecttext.EndsWith(".xml") Then
                    GoApplication.AddProductToCategory(draggednode.Tag, 0, targetNode.Tag)
                Else
                    Exit Sub
                End If
            Else
                If _selecttext.StartsWith("ca") And _selecttext.EndsWith(".xml") Then
                    ' A move passes the old parent's tag so the data layer can unlink the item
                    ' from its source container, so the dragged node must have a parent.
                    GoApplication.MoveCategoryToCategory(draggednode.Tag, 0, draggednode.Parent.Tag, targetNode.Tag)
                ElseIf _selecttext.StartsWith("pr") And _selecttext.EndsWith(".xml") Then
                    'move product

                    GoApplication.MoveProductToCategory(draggednode.Tag, 0, draggednode.Parent.Tag, targetNode.Tag)
                Else
                    Exit Sub
                End If
            End If
        ElseIf _targettext.StartsWith("pr") And _targettext.EndsWith(".xml") Then

            If e.Effect = DragDropEffects.Copy Then
                If _selecttext.StartsWith("ca") And _selecttext.EndsWith(".xml") Then
                    Exit Sub
                ElseIf _selecttext.StartsWith("pr") And _selecttext.EndsWith(".xml") Then
                    ' Dropping on a product means dropping beside it, so the product's parent
                    ' category receives the link.
                    GoApplication.AddProductToCategory(draggednode.Tag, 0, targetNode.Parent.Tag)
                Else
                    Exit Sub
                End If
            Else
                If _selecttext.StartsWith("ca") And _selecttext.EndsWith(".xml") Then
                    Exit Sub
                ElseIf _selecttext.StartsWith("pr") And _selecttext.EndsWith(".xml") Then
                    'move product

                    GoApplication.MoveProductToCategory(draggednode.Tag, 0, draggednode.Parent.Tag, targetNode.Parent.Tag)
                Else
                    Exit Sub
                End If
            End If
        Else
            Exit Sub
        End If

        ' Remove the drop node from its current location; a copy leaves it there and places a clone
        If e.Effect = DragDropEffects.Copy Then draggednode = draggednode.Clone() Else draggednode.Remove()

        ' If there is no targetNode add draggednode at the end of 
        ' the TreeView 
        If targetNode Is Nothing Then
            DestTree.Nodes.Add(draggednode)
        ElseIf _targettext.StartsWith("ca") Then
            ' A node dropped on a category goes into it, as its file did.
            targetNode.Nodes.Add(draggednode)
        Else
            ' draggednode becomes a sibling of the targetNode.
            Dim index As Integer = targetNode.Index + 1
            ' Inserting at Index + 1 places the node right after the target product among its
            ' siblings; e.g. a target at index 2 puts the dropped node at index 3.
            targetNode.Parent.Nodes.Insert(index, draggednode)
        End If

        ' The dropped node is scrolled into view and selected, so the selection shows where the
        ' item went.
        draggednode.EnsureVisible()
        DestTree.SelectedNode = draggednode


    End Sub
    ''' <summary>
    ''' Chooses the drop effect while the pointer moves. It selects the node under the pointer,
    ''' which DragDrop reads as its target, and over empty space it sets the effect to None. The
    ''' effect is recomputed only when the pointer reaches a node other than the selected one; over
    ''' the same node it is not reassigned.
    ''' </summary>
    Public Sub treeViewMain_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeViewMain.DragOver
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then
            'if not valid source, ignore
            Return
        End If
        ' Check that the mouse pointer is over a node and 
        ' make this node the selected node
        Dim SourceTree As TreeView = CType(sender, TreeView)

        ' Retrieve the client coordinates of the drop location 
        Dim ClientPoint As Point = treeViewMain.PointToClient(New Point(e.X, e.Y))

        ' Select the node at the mouse pointer 
        Dim targetNode As TreeNode = SourceTree.GetNodeAt(ClientPoint)
        ' Over an empty area there is no node, and nothing can be dropped there.
        If targetNode Is Nothing Then e.Effect = DragDropEffects.None : Return
        ' The target's file name, without its folders, decides below whether the node accepts a
        ' drop.
        Dim _selectedtext As String = targetNode.Tag
        _selectedtext = _selectedtext.Remove(0, _selectedtext.LastIndexOf("\") + 1)

        ' Retrieve the KeyState from the event
        Dim keystate As Integer = e.KeyState

        ' Retrieve the drag node from the data
        Dim draggednode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        If Not (SourceTree.SelectedNode Is targetNode) Then
            SourceTree.SelectedNode = targetNode

            'Check that the destination node is not a child of the Drag node
            While Not targetNode Is Nothing
                ' Walks from the target up through its ancestors. If the dragged node is the
                ' target or one of its ancestors, the drop would put a node inside its own
                ' subtree, so the drop is refused.
                If targetNode Is draggednode Then
                    e.Effect = DragDropEffects.None
                    Return
                End If
                targetNode = targetNode.Parent
            End While


            'Set the effect according to the control key
            If _selectedtext.StartsWith("ca") And _selectedtext.EndsWith(".xml") _
            Or _selectedtext.StartsWith("pr") And _selectedtext.EndsWith(".xml") Then
                ' KeyState 9 is the left mouse button (1) plus Ctrl (8), so a Ctrl-drag copies and
                ' any other state, such as Shift added, moves. Only category and product files
                ' accept a drop; other nodes, such as info pages or the shop node, get None.
                If (keystate <> 9) Then
                    e.Effect = DragDropEffects.Move
                Else
                    e.Effect = DragDropEffects.Copy
                End If
            Else
                e.Effect = DragDropEffects.None
            End If

        End If
    End Sub
    ''' <summary>
    ''' Sets the first effect as a drag enters the tree, using the same KeyState 9 rule as DragOver;
    ''' data that is not a TreeNode gets None, so the drag is refused from the start.
    ''' </summary>
    Public Sub treeViewMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeViewMain.DragEnter

        ' Check for a valid format
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            'Check for the control key  
            If e.KeyState = 9 Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If

            ' Else set the drag effect to none
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    ''' <summary>
    ''' Starts the drag from the form with the node itself as the data; the format string that the
    ''' other handlers check is the TreeNode type's full name, under which a plain object is stored.
    ''' Both Move and Copy are allowed, so the key state can choose between them.
    ''' </summary>
    Public Sub treeViewMain_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeViewMain.ItemDrag
        DoDragDrop(CType(e.Item, TreeNode), DragDropEffects.Move Or DragDropEffects.Copy)

    End Sub

    Private Sub checkFTPPasv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkFTPPasv.CheckedChanged
        ' The port field can be used only while passive mode is off.
        Me.up_down_ftpPort.Enabled = Not checkFTPPasv.Checked
    End Sub
    Private Sub LinkUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkUp.Click
        ' Nothing happens with no selection; otherwise the swap is followed by Edit(), as for
        ' other changes to the links.
        If list_chosen_links_main_form.SelectedItems.Count > 0 Then
            MoveListViewItem(list_chosen_links_main_form, True)
            Edit()
        End If
    End Sub
    Private Sub LinkDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkDown.Click
        If list_chosen_links_main_form.SelectedItems.Count > 0 Then
            MoveListViewItem(list_chosen_links_main_form, False)
            Edit()
        End If
    End Sub
    ''' <summary>
    ''' Moves the first selected row one place by swapping the text of each sub-item with the
    ''' neighbouring row's, rather than moving ListViewItem objects, so any other per-row state
    ''' stays with the position. The loop counts the selected row's sub-items, so the neighbour
    ''' needs at least as many. Moving up from row 0 or down from the last row does nothing. For
    ''' example, with row 2 selected and moveUp, rows 1 and 2 swap texts and row 1 is selected.
    ''' </summary>
    Private Sub MoveListViewItem(ByRef lv As ListView, ByVal moveUp As Boolean)
        With lv
            Dim idx As Integer = .SelectedItems(0).Index
            If moveUp Then
                If idx = 0 Then Exit Sub
                For i As Integer = 0 To .Items(idx).SubItems.Count - 1
                    Dim s As String = .Items(idx - 1).SubItems(i).Text
                    .Items(idx - 1).SubItems(i).Text = .Items(idx).SubItems(i).Text
                    .Items(idx).SubItems(i).Text = s
                Next i
                .Items(idx - 1).Selected = True
                .Refresh()
                .Focus()
            Else
                If idx = .Items.Count - 1 Then Exit Sub
                For i As Integer = 0 To .Items(idx).SubItems.Count - 1
                    Dim s As String = .Items(idx + 1).SubItems(i).Text
                    .Items(idx + 1).SubItems(i).Text = .Items(idx).SubItems(i).Text
                    .Items(idx).SubItems(i).Text = s
                Next i
                .Items(idx + 1).Selected = True
                .Refresh()
                .Focus()
            End If
        End With
    End Sub


    ''' <summary>
    ''' A Nothing label means the edit produced no new text and is ignored. An empty label is
    ''' rejected, and so is any label equal to an existing item's text, which also shows a message.
    ''' Only an accepted edit calls Edit().
    ''' </summary>
    Private Sub list_chosen_links_main_form_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles list_chosen_links_main_form.AfterLabelEdit
        If e.Label Is Nothing Then Exit Sub
        If e.Label = "" Then e.CancelEdit = True : Exit Sub
        For i As Integer = 0 To sender.items.count - 1
            If sender.items(i).text = e.Label Then
                SFASK.AskQuestion("You cannot have Duplicate Named Links", "Error..", MessageBoxButtons.OK)
                e.CancelEdit = True
            End If
        Next
        If e.CancelEdit = False Then Edit()
    End Sub
    ''' <summary>
    ''' Points links at a renamed page. Both names get ".htm" appended, e.g. "about" becomes
    ''' "about.htm", and list rows whose second column equals the old file name get the new one. The
    ''' shop is then saved to its own file and the tree rebuilt, so the change persists without a
    ''' separate save.
    ''' </summary>
    Friend Sub RenameLinks(ByVal _from As String, ByVal _to As String)
        _from &= ".htm"
        _to &= ".htm"
        For Each _entry As DictionaryEntry In GoApplication.ShopData.GetLinks
            If _entry.Value = _from Then _entry.Value = _to
        Next
        For i As Integer = 0 To list_chosen_links_main_form.Items.Count - 1
            If list_chosen_links_main_form.Items(i).SubItems.Item(1).Text = _from Then
                list_chosen_links_main_form.Items(i).SubItems.Item(1).Text = _to
            End If
        Next
        SaveShop(GoApplication.ShopData.GetFileName(True))
        GoApplication.RepopulateShopTree()
    End Sub

    ''' <summary>
    ''' Keeps the arrow buttons in step with the selection: Up is off at the first row, Down is off
    ''' at the last, and both are off with no selection. For example, with three rows, selecting
    ''' index 2 turns Down off and Up on. The delete button is enabled on every change, even when
    ''' the selection has become empty.
    ''' </summary>
    Private Sub list_chosen_links_main_form_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list_chosen_links_main_form.SelectedIndexChanged
        buttonLinkDelete.Enabled = True
        If list_chosen_links_main_form.SelectedItems.Count > 0 Then
            If list_chosen_links_main_form.SelectedItems.Item(0).Index = 0 Then
                LinkUp.Enabled = False
            Else
                LinkUp.Enabled = True
            End If
            If list_chosen_links_main_form.SelectedItems.Item(0).Index = list_chosen_links_main_form.Items.Count - 1 Then
                LinkDown.Enabled = False
            Else
                LinkDown.Enabled = True
            End If
        Else
            LinkDown.Enabled = False
            LinkUp.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Edits the selected zone's per-item price table in the WeightManagement dialog, seeded with
    ''' the table, a label, the zone's fixed price and its spliced flag. On OK, the table, default
    ''' and flag are written back and the checkbox mirrors the flag; on cancel nothing changes. A
    ''' zone must be selected, because SelectedIndices.Item(0) is read unconditionally. The zone
    ''' list is refreshed either way.
    ''' </summary>
    Private Sub button_splice_price_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_splice_price.Click
        Dim window_splice As New WeightManagement
        Dim zone As ZoneDetails = GoApplication.ShopData.getZoneByIndex(list_zones.SelectedIndices.Item(0))
        window_splice.setup(zone.GetItemSplice, "per item", zone.getFixedPrice, zone.isItemSpliced)
        If window_splice.ShowDialog = Windows.Forms.DialogResult.OK Then
            zone.SetItemSplice(window_splice.GetIList)
            zone.setFixedPrice(window_splice.GetDefault)
            zone.isItemSpliced = window_splice.Getspliced
            check_splic_item.Checked = window_splice.Getspliced
        End If
        UpdateZoneList()
    End Sub
    ''' <summary>
    ''' Same flow for the per-cart table, using the per-basket default and the basket spliced flag.
    ''' </summary>
    Private Sub button_splice_cart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_splice_cart.Click
        Dim window_splice As New WeightManagement
        Dim zone As ZoneDetails = GoApplication.ShopData.getZoneByIndex(list_zones.SelectedIndices.Item(0))
        window_splice.setup(zone.GetBasketSplice, "per cart", zone.getPerBasket, zone.isBasketSpliced)
        If window_splice.ShowDialog = Windows.Forms.DialogResult.OK Then
            zone.SetBasketSplice(window_splice.GetIList)
            zone.setPerBasket(window_splice.GetDefault)
            zone.isBasketSpliced = window_splice.Getspliced
            check_splic_basket.Checked = window_splice.Getspliced
        End If
        UpdateZoneList()
    End Sub
    ''' <summary>
    ''' Percentage rates have no spliced flag: False is passed in and the dialog's flag is not read
    ''' back.
    ''' </summary>
    Private Sub button_splice_percentage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_splice_percentage.Click
        Dim window_splice As New WeightManagement
        Dim zone As ZoneDetails = GoApplication.ShopData.getZoneByIndex(list_zones.SelectedIndices.Item(0))
        window_splice.setup(zone.GetPercSplice, "per percentage", zone.getPercentRate, False)
        If window_splice.ShowDialog = Windows.Forms.DialogResult.OK Then
            zone.SetPercSplice(window_splice.GetIList)
            zone.setPercentRate(window_splice.GetDefault)
        End If
        UpdateZoneList()
    End Sub
    Private Sub button_splice_weight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_splice_weight.Click
        Dim window_splice As New WeightManagement
        Dim zone As ZoneDetails = GoApplication.ShopData.getZoneByIndex(list_zones.SelectedIndices.Item(0))
        ' Weight-based tables always open with the spliced flag True, and only the table and the
        ' default are written back.
        window_splice.setup(zone.GetWeightSplice, "per weight", zone.getPerWeight, True)
        If window_splice.ShowDialog = Windows.Forms.DialogResult.OK Then
            'do the changes
            zone.SetWeightSplice(window_splice.GetIList)
            zone.setPerWeight(window_splice.GetDefault)
        End If

        UpdateZoneList()
    End Sub
    Private Sub button_splice_Cartweight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_splice_Cartweight.Click
        Dim window_splice As New WeightManagement
        Dim zone As ZoneDetails = GoApplication.ShopData.getZoneByIndex(list_zones.SelectedIndices.Item(0))
        ' The cart-weight table follows the per-weight flow but uses the zone's per-cart-weight
        ' default.
        window_splice.setup(zone.GetCartWeightSplice, "per cart weight", zone.getPerCartWeight, True)
        If window_splice.ShowDialog = Windows.Forms.DialogResult.OK Then
            'do the changes
            zone.SetCartWeightSplice(window_splice.GetIList)
            zone.setPerCartWeight(window_splice.GetDefault)
        End If
        UpdateZoneList()
    End Sub
End Class
