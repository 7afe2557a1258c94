' Edits a product's options, images, related products and categories by copying control state into
' the product and the panel's lists, calling Edit after most changes. SaveOption writes the
' selected option back to the product and refreshes labels, while UpdateOptions mirrors that
' option in the selection combo. The image browse handlers share one open-file dialog whose start
' folder is read from persist.xml, and each pick stores its folder through GlobalSettingsData.
' Category rows move between a source and a destination ListView by buttons, the Delete key or
' drag and drop, all ending in MoveCategories.
Imports System.Windows.Forms
Imports LorraVik.Classes

Partial Public Class ProductPanel
    Inherits System.Windows.Forms.UserControl

#Region "Class Variables"

#End Region

#Region "DOM Sections"

#Region "Option Handling"

    ''' <summary>
    ''' Fills CurrentSelectedOption from the name box, exclude check and option list, hands it to
    ''' Product.UpdateOption at _position, then refreshes the labels; the option must already be set
    ''' before this runs.
    ''' </summary>
    Private Sub SaveOption(ByVal _position As Integer)
        Me.CurrentSelectedOption.Name = Me.text_option_name.Text
        Me.CurrentSelectedOption.Excluded = Me.check_exclude_option.Checked
        ' The option counts as a custom list only when the combo's last entry is chosen, e.g. 4
        ' items and SelectedIndex 3 gives True; an empty combo with no selection also gives True,
        ' since -1 equals 0 - 1.
        Me.CurrentSelectedOption.CustomList = (Me.combo_option_selection.SelectedIndex = Me.combo_option_selection.Items.Count - 1)

        If Me.CurrentSelectedOption.CustomList Then
            'Reset the list of options
            If Not IsNothing(Me.CurrentSelectedOption.Options) Then
                ' An existing list is emptied and refilled rather than replaced, so afterwards it
                ' holds only the rows now in the list view.
                Me.CurrentSelectedOption.Options.Clear()
            Else
                Me.CurrentSelectedOption.Options = New PelradexLibrary.Collections.KeyedList
            End If
            For Each item As ListViewItem In Me.list_option_items.Items
                ' Each row's own text becomes the key and its second column the value, so every
                ' row must have at least one subitem besides the first.
                Me.CurrentSelectedOption.Options.Add(item.Text, item.SubItems(1).Text)
            Next

        Else
            ' A non-custom option keeps no list at all.
            Me.CurrentSelectedOption.Options = Nothing
        End If


        Me.Product.UpdateOption(Me.CurrentSelectedOption, _position)

        Me.UpdateOptionsLabels()

    End Sub

    ''' <summary>
    ''' Works out the text the combo should show: "&lt;Custom&gt;" for a custom list, otherwise the
    ''' option name, and "&lt;None&gt;" when that name is empty or Nothing, because VB's = treats
    ''' Nothing as an empty string.
    ''' </summary>
    Private Sub UpdateOptions()
        Dim str As String = ""
        If Me.CurrentSelectedOption.CustomList Then
            str = str & "<Custom>"
        Else
            str = Me.CurrentSelectedOption.Name
        End If
        If str = "" Then
            str = "<None>"
        End If

        'Code to persist a selected option in the combobox
        If (Me.combo_option_selection.Text = str) Then
            ' The combo already shows the wanted text, so it is only refreshed through UpdateCombo
            ' and no item is chosen.
            UpdateCombo(Me.combo_option_selection)
        Else
            ' The loop runs through every item, so when several match, the last one stays
            ' selected; when none match, the selection is left as it was.
            For Each obj As Object In Me.combo_option_selection.Items
                If obj.ToString = str Then
                    Me.combo_option_selection.SelectedItem = obj
                End If
            Next
        End If
    End Sub

#End Region

#Region "PictureBox"

    ''' <summary>
    ''' A click toggles viewimage between the fixed centred box and the image's full size. Hover and
    ''' leave force the same two states.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If (Me.viewimage.SizeMode = PictureBoxSizeMode.CenterImage) Then
            Me.ShowFullImage()
        Else
            Me.ResetImage()
        End If
    End Sub

    Private Sub ShowFullImage()
        Me.viewimage.SizeMode = PictureBoxSizeMode.AutoSize

        ' The Resize handler is called directly with Nothing for both arguments, so its body must
        ' not use sender or e.
        Me.PictureBox1_Resize(Nothing, Nothing)

    End Sub

    Private Sub ResetImage()
        Me.viewimage.SizeMode = PictureBoxSizeMode.CenterImage
        ' AutoSize changed the box to the image's size, so the fixed 272 by 234 size is put back
        ' here.
        Me.viewimage.Size = New System.Drawing.Size(272, 234)

        Me.PictureBox1_Resize(Nothing, Nothing)
    End Sub

    Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        Me.ShowFullImage()
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Me.ResetImage()
    End Sub

    Private Sub PictureBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Resize


    End Sub

    ''' <summary>
    ''' The combo's display text is turned into a product key through AllProducts.ReturnKey and kept
    ''' in the combo's Tag. sender is used late bound, so this needs Option Strict Off. The five
    ''' handlers below do the same for their own combos.
    ''' </summary>
    Private Sub combo_related_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_1.SelectedIndexChanged
        Dim _productKey As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _productKey
        Edit()
    End Sub
    Private Sub combo_related_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_2.SelectedIndexChanged
        Dim _productKey As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _productKey
        Edit()
    End Sub
    Private Sub combo_related_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_3.SelectedIndexChanged
        Dim _productKey As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _productKey
        Edit()
    End Sub
    Private Sub combo_related_4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_4.SelectedIndexChanged
        Dim _productKey As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _productKey
        Edit()
    End Sub
    Private Sub combo_related_5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_5.SelectedIndexChanged
        Dim _productKey As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _productKey
        Edit()
    End Sub
    Private Sub combo_related_6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_6.SelectedIndexChanged
        Dim _productKey As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _productKey
        Edit()
    End Sub

#End Region

#Region "Embedded Images"
    Private Sub buttonImage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImage2.Click
        ' The dialog starts in the folder kept in the path attribute of /persist/last_image_path
        ' in config\persist.xml, and FilterIndex 1 picks the first pair of the filter, the
        ' combined picture filter.
        OFDImage.InitialDirectory = ShopHelper.GetAttributeFromXML(Application.StartupPath & "\config\persist.xml", "/persist/last_image_path", "path")
        OFDImage.Filter = "Picture Files|*.jpg; *.png; *.bmp; *.gif|JPG Files (*.jpg)|*.jpg|PNG Files(*.png)|*.png|Bitmap Files (*.bmp)|*.bmp|GIF Files (*.gif)|*.gif"
        OFDImage.FilterIndex = 1
        OFDImage.RestoreDirectory = True

        If (OFDImage.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' Only the folder of the chosen file is kept, e.g. C:\pics for C:\pics\shoe.jpg, for
            ' the next browse.
            GlobalSettingsData.SetLastImagePath(IO.Path.GetDirectoryName(OFDImage.FileName))

            Dim temp As String = OFDImage.FileName
            Me.TextImage2.Text = temp
            ' Alt text defaults to the bare file name (shoe.jpg in the example above) only when
            ' empty, so text the user typed is kept.
            If (Me.TextAltImage2.Text.Equals("")) Then
                Me.TextAltImage2.Text = IO.Path.GetFileName(temp)
            End If
        End If
    End Sub

    Private Sub buttonImage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImage3.Click
        OFDImage.InitialDirectory = ShopHelper.GetAttributeFromXML(Application.StartupPath & "\config\persist.xml", "/persist/last_image_path", "path")
        OFDImage.Filter = "Picture Files|*.jpg; *.png; *.bmp; *.gif|JPG Files (*.jpg)|*.jpg|PNG Files(*.png)|*.png|Bitmap Files (*.bmp)|*.bmp|GIF Files (*.gif)|*.gif"
        OFDImage.FilterIndex = 1
        OFDImage.RestoreDirectory = True

        If (OFDImage.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            GlobalSettingsData.SetLastImagePath(IO.Path.GetDirectoryName(OFDImage.FileName))

            Dim temp As String = OFDImage.FileName
            Me.TextImage3.Text = temp
            If (Me.TextAltImage3.Text.Equals("")) Then
                Me.TextAltImage3.Text = IO.Path.GetFileName(temp)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing image 2 empties its path and alt text together.
    ''' </summary>
    Private Sub SF4_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SF4_Button1.Click
        Me.TextImage2.Text = ""
        Me.TextAltImage2.Text = ""
    End Sub

    Private Sub SF4_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SF4_Button2.Click
        Me.TextImage3.Text = ""
        Me.TextAltImage3.Text = ""
    End Sub

#End Region
#End Region

#Region "Main image"

    ''' <summary>
    ''' As the pictures 2 and 3, but the main picture is shown (LoadImage keeps its path for
    ''' SaveProduct).
    ''' </summary>
    Private Sub buttonImageBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImageBrowse.Click
        OFDImage.InitialDirectory = ShopHelper.GetAttributeFromXML(Application.StartupPath & "\config\persist.xml", "/persist/last_image_path", "path")
        OFDImage.Filter = "Picture Files|*.jpg; *.png; *.bmp; *.gif|JPG Files (*.jpg)|*.jpg|PNG Files(*.png)|*.png|Bitmap Files (*.bmp)|*.bmp|GIF Files (*.gif)|*.gif"
        OFDImage.FilterIndex = 1
        OFDImage.RestoreDirectory = True

        If (OFDImage.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' Same dialog setup as images 2 and 3, but the file is loaded through LoadImage
            ' instead of only written to a text box.
            GlobalSettingsData.SetLastImagePath(IO.Path.GetDirectoryName(OFDImage.FileName))
            LoadImage(OFDImage.FileName)
            If (Me.text_image_alt.Text.Equals("")) Then
                Me.text_image_alt.Text = IO.Path.GetFileName(OFDImage.FileName)
            End If
            Edit()
        End If
    End Sub

    Private Sub buttonImageRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImageRemove.Click
        LoadImage("")
        ' The alt text is cleared along with the main image.
        Me.text_image_alt.Text = ""
        Edit()
    End Sub

#End Region

#Region "Categories"

    ' The destination list is what the product belongs to; SaveProduct applies it.
    Private Sub buttonCategoryAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCategoryAdd.Click
        MoveCategories(list_categories_source, list_categories_destination)
    End Sub

    Private Sub buttonCategoryRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCategoryRemove.Click
        MoveCategories(list_categories_destination, list_categories_source)
    End Sub

    Private Sub buttonCategoryRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCategoryRemoveAll.Click
        ' Selecting every destination row first lets MoveCategories move them all, since it only
        ' moves selected rows.
        For Each _item As ListViewItem In list_categories_destination.Items
            _item.Selected = True
        Next
        MoveCategories(list_categories_destination, list_categories_source)
    End Sub

    ''' <summary>
    ''' Moves the selected rows to the other list, with the column narrower when the list scrolls
    ''' (more than 8 rows), as LoadProduct sets it.
    ''' </summary>
    Private Sub MoveCategories(ByVal _from As ListView, ByVal _to As ListView)
        If _from.SelectedItems.Count = 0 Then Exit Sub
        ' The selection is copied first because removing rows from _from changes its SelectedItems
        ' while the loop runs. A ListViewItem can belong to only one ListView, so each row is
        ' removed before the same object is added to _to.
        For Each _item As ListViewItem In New ArrayList(_from.SelectedItems)
            _from.Items.Remove(_item)
            _to.Items.Add(_item)
        Next
        ' Both lists are resized whichever way rows moved, e.g. 9 rows gives 219 and 8 rows gives
        ' 236.
        columnCategorySource.Width = If(list_categories_source.Items.Count > 8, 219, 236)
        columnCategoryDestination.Width = If(list_categories_destination.Items.Count > 8, 219, 236)
        Edit()
    End Sub

    ''' <summary>
    ''' A press on a row starts dragging the selected rows to the other list, unless Ctrl is held
    ''' to add rows to the selection.
    ''' </summary>
    Private Sub list_categories_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles list_categories_source.MouseDown, list_categories_destination.MouseDown
        ' These flags record which list began the press; DragEnter and the DragDrop handlers use
        ' them to decide whether a drop is allowed.
        isSourceCatList = sender Is list_categories_source
        isDestCatList = sender Is list_categories_destination
        isCtrlPressed = (Control.ModifierKeys And Windows.Forms.Keys.Control) = Windows.Forms.Keys.Control
        ' A press on empty space, a right click or a Ctrl-click starts no drag. DoDragDrop does
        ' not return until the drag ends, so the drop handlers run while the flags are still set.
        If Not isCtrlPressed AndAlso e.Button = MouseButtons.Left AndAlso sender.GetItemAt(e.X, e.Y) IsNot Nothing Then
            sender.DoDragDrop(sender.SelectedItems, DragDropEffects.Move)
        End If
    End Sub

    Private Sub list_categories_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles list_categories_source.MouseUp, list_categories_destination.MouseUp
        ' Clearing the flags on release means a later drag from anywhere else gets no Move effect
        ' in DragEnter.
        isSourceCatList = False
        isDestCatList = False
    End Sub

    ' Only rows dragged from the other list may be dropped.
    Private Sub list_categories_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles list_categories_source.DragEnter, list_categories_destination.DragEnter
        ' A drag onto the list it started from gets None as well, so a list never drops onto
        ' itself.
        If (sender Is list_categories_destination AndAlso isSourceCatList) OrElse (sender Is list_categories_source AndAlso isDestCatList) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub list_categories_destination_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles list_categories_destination.DragDrop
        ' The dragged data in e is not read; the move uses the source list's current selection,
        ' which is the set that was passed to DoDragDrop.
        If isSourceCatList Then MoveCategories(list_categories_source, list_categories_destination)
    End Sub

    Private Sub list_categories_source_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles list_categories_source.DragDrop
        If isDestCatList Then MoveCategories(list_categories_destination, list_categories_source)
    End Sub

    ' Delete takes the selected categories off the product.
    Private Sub list_categories_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list_categories_source.KeyUp, list_categories_destination.KeyUp
        ' The Ctrl state is refreshed on every key release in either list, not only on mouse
        ' presses.
        isCtrlPressed = e.Control
        ' Delete is ignored in the source list, because its rows are not on the product.
        If e.KeyCode = Windows.Forms.Keys.Delete AndAlso sender Is list_categories_destination Then
            MoveCategories(list_categories_destination, list_categories_source)
        End If
    End Sub

#End Region

#Region "Data handling"

    ' Delegates for the modifying/saving/closing events...
    Public Delegate Sub PostEditEventHandler()
    Public Delegate Sub PostSaveEventHandler()
    ''' <summary>
    ''' Each pre-close, pre-edit, pre-save and save delegate takes its flag ByRef, so a handler can
    ''' change the Boolean that the raising code reads back after the call.
    ''' </summary>
    Public Delegate Sub PreCloseFormEventHandler(ByRef llok As Boolean)
    Public Delegate Sub PreEditEventHandler(ByRef llok As Boolean)
    Public Delegate Sub PreSaveEventHandler(ByRef llok As Boolean)
    Public Delegate Sub SaveEventHandler(ByRef llok As Boolean)

#End Region

End Class
