' The product editor fills its controls from Product, lets the user switch from viewing to
' editing, and writes the controls back into Product. LoadProduct copies each product property
' into a control and builds the tax, option, category and related-product lists. It sets
' ProductLoadComplete to True near its end, and Edit checks that flag before it moves the panel to
' editing. SaveProduct copies the controls back into Product, applies the category changes to both
' the product and the categories, saves the product, rebuilds the shop tree when that is needed,
' and returns the panel to viewing. The image path is carried in viewimage.Tag, and the two
' category lists are matched by their Tags, which hold category file paths.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports LorraVik.Classes
Imports System.Drawing.Imaging
Imports System.Data

Partial Public Class ProductPanel
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns the item stored by SetContainer, or Nothing if SetContainer has not been called.
    ''' </summary>
    Public ReadOnly Property DockContainer() As DockContainerItem
        Get
            Return _DockContainer
        End Get
    End Property

    ''' <summary>
    ''' The parameter is ByRef, but it is only read, so the field holds the same item the caller
    ''' passed.
    ''' </summary>
    Public Sub SetContainer(ByRef _Container As DockContainerItem)
        _DockContainer = _Container
    End Sub


    ''' <summary>
    ''' Status 0 is view, 1 is adding and 2 is editing; each sets the status label, whether Save is
    ''' enabled, and the caption of the second button. Any other value is still stored in Status,
    ''' but the controls keep their current state.
    ''' </summary>
    Public Sub SetStatus(ByVal _status As Integer)

        Status = _status

        Select Case _status

            Case 0
                'View...

                LabelStatus.Text = "View..."
                ButtonSave.Enabled = False
                ' In view the second button closes the panel, and in add or edit mode it cancels.
                ' Refresh redraws the new caption at once.
                ButtonItem2.Text = "&Close"
                ButtonItem2.Refresh()


            Case 1
                'New...

                LabelStatus.Text = "Adding..."
                ButtonSave.Enabled = True
                ButtonItem2.Text = "&Cancel"
                ButtonItem2.Refresh()


            Case 2
                'Edit...

                LabelStatus.Text = "Editing..."
                ButtonSave.Enabled = True
                ButtonItem2.Text = "&Cancel"
                ButtonItem2.Refresh()

        End Select


    End Sub

    ''' <summary>
    ''' Returns the last value passed to SetStatus, including values that SetStatus does not handle.
    ''' </summary>
    Public Function GetStatus() As Integer
        Return Status
    End Function

    ''' <summary>
    ''' Edit does nothing unless the application and this product have both finished loading and the
    ''' panel is in view (0). A panel that is already adding or editing stays as it is.
    ''' </summary>
    Public Sub Edit()

        If GoApplication.LoadingComplete = True Then

            If ProductLoadComplete = True Then

                Dim _proceed As Boolean = True

                If GetStatus() = 0 Then

                    ' The flag starts True and is passed to PreEdit, as PreSave's flag is. If it
                    ' is False afterwards, the status stays at view and PostEdit is not raised.
                    If _proceed Then
                        RaiseEvent PreEdit(_proceed)
                    End If

                    If _proceed Then
                        SetStatus(2)
                        RaiseEvent PostEdit()
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' ProductLoadComplete stays False while the controls are filled, so Edit ignores calls until
    ''' this method reaches its end.
    ''' </summary>
    Friend Sub LoadProduct()

        ProductLoadComplete = False

        'Load details

        checkExclude.Checked = Product.GetExclude()
        textboxAltinc.Text = Product.AltIncFile
        textboxCATAltinc.Text = Product.AltIncCATFile
        textboxCATAltClass.Text = Product.AltIncCATClass
        textName.Text = Product.GetName()
        up_down_price.Value = Product.GetPrice()
        ' The Tag keeps the price as text, read back from the control after it is set, so it holds
        ' the value the control actually shows.
        up_down_price.Tag = up_down_price.GetValue().ToString()
        up_down_default_qauntity.Value = Product.GetDefaultQauntity()
        textShopkeeperID.Text = Product.GetShopkeeperID
        text_metatitle.Text = Product.GetMetatitle()
        text_metadescription.Text = Product.GetMetadescription()
        textKeywords.Text = Product.GetKeywords()
        textShortDesc.Text = Product.GetShortDescription()
        textDetailedDesc.Text = Product.GetDescription()

        'comboTaxItems
        check_tax_exclude.Checked = Product.GetTaxExempt()
        ' The tax rate list is disabled while the product is tax exempt.
        comboTaxItems.Enabled = Not check_tax_exclude.Checked

        comboTaxItems.Items.Clear()
        ' The blank first entry means no tax rate; it is selected when the product has no rate
        ' name.
        comboTaxItems.Items.Add("")

        Dim tax As DictionaryEntry

        For Each tax In GoApplication.ShopData.GetTaxList

            ' Each entry reads "name @ rate%", with the rate passed through
            ' ShopHelper.Decimalise2Places; SaveProduct later cuts this text back to the name.
            comboTaxItems.Items.Add(tax.Key.ToString & " @ " & _
                                    ShopHelper.Decimalise2Places(tax.Value.ToString) & "%")

        Next

        If Not Product.GetTaxRateName.Equals("") Then

            ' The text is built the same way as the list entries, so it matches the entry for the
            ' product's rate when that rate is still in the shop's tax list.
            comboTaxItems.Text = Product.GetTaxRateName & " @ " & _
                                    ShopHelper.Decimalise2Places(Product.GetTaxRate.ToString) & "%"

        Else

            comboTaxItems.Text = comboTaxItems.Items(0).ToString

        End If

        'Shipping 
        check_shipping_apply.Checked = Product.GetShippingApply
        up_down_shipping_fixedPrice.Value = Product.GetShippingPriceAdjustment
        ' Any exception from setting the shipping weight text is swallowed, so the rest of the
        ' load continues.
        Try
            combo_shipping_weights.Text = Product.GetShippingPerWeight
        Catch ex As Exception
        End Try

        'Image
        text_image_alt.Text = Product.GetImageAltText

        ' Both branches call LoadImage; an empty path clears the picture and shows the no-image
        ' label.
        If Product.GetImage <> "" Then
            LoadImage(Product.GetImage)
        Else
            LoadImage("")

        End If

        'Options
        list_option_items.Items.Clear()
        ' The option list is rebuilt with "<None>" first, then the shop's options in the order
        ' GetOptions returns them, then "<Custom>" last.
        text_option_name.Text = ""

        combo_option_selection.Items.Clear()
        combo_option_selection.Items.Add("<None>")
        combo_option_selection.Text = "<None>"

        Dim OptionName As String

        For Each OptionName In GoApplication.ShopData.GetOptions

            combo_option_selection.Items.Add(OptionName)

        Next

        'The custom option goes at the end
        combo_option_selection.Items.Add("<Custom>")

        ' The label is set only when it is empty, so text already there from an earlier load is
        ' kept.
        If label_option1_value.Text.Equals("") Then label_option1_value.Text = combo_option_selection.Items(0).ToString

        ' Categories

        list_categories_source.Items.Clear()

        list_categories_destination.Items.Clear()


        ' The source list starts with every category under the tree's items node, each listed
        ' once.
        PopulateSourceCategoryList(ShopHelper.getRefToItemsNode)

        ' Run through destination and remove items from source
        PopulateDestinationCategoryList()

        Dim dstItem As ListViewItem
        Dim srcItem As ListViewItem

        ' Any category the product already belongs to is taken out of the source list, compared by
        ' Tag (the category file path), so each category shows in only one list.
        For Each dstItem In list_categories_destination.Items
            For Each srcItem In list_categories_source.Items

                If srcItem.Tag.ToString.Equals(dstItem.Tag.ToString) Then
                    list_categories_source.Items.Remove(srcItem)
                End If
            Next
        Next


        ' Each column is set to 219 when its list has more than eight items, and to 236 otherwise.
        If list_categories_source.Items.Count > 8 Then
            columnCategorySource.Width = 219
        Else
            columnCategorySource.Width = 236
        End If

        If list_categories_destination.Items.Count > 8 Then
            columnCategoryDestination.Width = 219
        Else
            columnCategoryDestination.Width = 236
        End If


        'Hotspots
        WebControl1.Loadsf4(Product.GetHotspot1(), GoApplication.WrapProduct1, GoApplication.ThemeCSS)
        ' Each hotspot is loaded with its own product wrap and the shared theme CSS.
        WebControl2.Loadsf4(Product.GetHotspot2(), GoApplication.WrapProduct2, GoApplication.ThemeCSS)
        WebControl3.Loadsf4(Product.GetHotspot3(), GoApplication.WrapProduct3, GoApplication.ThemeCSS)

        'Thumb

        If Product.GetThumbAspect() = "X" Then
            radioThumbWidth.Checked = True
            radioThumbHeight.Checked = False
        Else
            radioThumbWidth.Checked = False
            radioThumbHeight.Checked = True
        End If

        up_down_ThumbHeight.Value = Product.GetThumbY
        up_down_ThumbWidth.Value = Product.GetThumbX

        ' Stock
        Chk_out_of_stock.Checked = Product.GetOutOfStock
        txt_out_of_stock.Text = Product.GetOutOfStockCaption

        'User Fields

        TextBoxUserString1.Text = Product.UserString1
        TextBoxUserString2.Text = Product.UserString2
        TextBoxUserString3.Text = Product.UserString3
        TextBoxUserString4.Text = Product.UserString4
        TextBoxUserString5.Text = Product.UserString5
        TextBoxUserString6.Text = Product.UserString6
        TextBoxUserString7.Text = Product.UserString7
        TextBoxUserString8.Text = Product.UserString8
        TextBoxUserString9.Text = Product.UserString9
        TextBoxUserString10.Text = Product.UserString10


        UserNumer1.Value = Product.UserNumber1
        UserNumer2.Value = Product.UserNumber2
        UserNumer3.Value = Product.UserNumber3
        UserNumer4.Value = Product.UserNumber4
        UserNumer5.Value = Product.UserNumber5
        UserNumer6.Value = Product.UserNumber6
        UserNumer7.Value = Product.UserNumber7
        UserNumer8.Value = Product.UserNumber8
        UserNumer9.Value = Product.UserNumber9
        UserNumer10.Value = Product.UserNumber10

        chkUserFlag1.Checked = Product.UserFlag1
        chkUserFlag2.Checked = Product.UserFlag2
        chkUserFlag3.Checked = Product.UserFlag3
        chkUserFlag4.Checked = Product.UserFlag4
        chkUserFlag5.Checked = Product.UserFlag5
        chkUserFlag6.Checked = Product.UserFlag6
        chkUserFlag7.Checked = Product.UserFlag7
        chkUserFlag8.Checked = Product.UserFlag8
        chkUserFlag9.Checked = Product.UserFlag9
        chkUserFlag10.Checked = Product.UserFlag10

        '2,3,4 Images
        TextImage2.Text = Product.Picture2
        TextAltImage2.Text = Product.AltPicture2

        TextImage3.Text = Product.Picture3
        TextAltImage3.Text = Product.AltPicture3


        'Related products

        Dim pid As String

        combo_related_1.Items.Clear()
        combo_related_2.Items.Clear()
        combo_related_3.Items.Clear()
        combo_related_4.Items.Clear()
        combo_related_5.Items.Clear()
        combo_related_6.Items.Clear()

        ' Every combo gets the same product names in the same order, so an index means the same
        ' product in each of them.
        For Each pid In GoApplication.AllProducts.Values

            combo_related_1.Items.Add(pid)
            combo_related_2.Items.Add(pid)
            combo_related_3.Items.Add(pid)
            combo_related_4.Items.Add(pid)
            combo_related_5.Items.Add(pid)
            combo_related_6.Items.Add(pid)

        Next

        'Tidy up for labels

        FindInCombo(combo_related_1, Product.RelatedProduct1)
        FindInCombo(combo_related_2, Product.RelatedProduct2)
        FindInCombo(combo_related_3, Product.RelatedProduct3)
        FindInCombo(combo_related_4, Product.RelatedProduct4)
        FindInCombo(combo_related_5, Product.RelatedProduct5)
        FindInCombo(combo_related_6, Product.RelatedProduct6)

        ' The flag is set before UpdateOptions runs, and SwappingProducts is True only while the
        ' first option is shown.
        ProductLoadComplete = True

        ' The option at index 0 becomes the current option.
        CurrentSelectedOption = Product.getOptionByIndex(0)
        SwappingProducts = True
        UpdateOptions()
        UpdateOptionsLabels()
        SwappingProducts = False

    End Sub
    ''' <summary>
    ''' Maps the stored product id to its name through AllProducts.ReturnValue and selects that
    ''' name. The loop does not stop at a match, so with duplicate names the last match is selected;
    ''' an unknown id changes nothing.
    ''' </summary>
    Private Sub FindInCombo(ByVal _combo As Windows.Forms.ComboBox, ByVal _item As String)

        Dim _name As String = GoApplication.AllProducts.ReturnValue(_item)

        If _name IsNot Nothing Then

            Dim _index As Integer = 0

            For Each it As String In _combo.Items

                If it = _name Then
                    _combo.SelectedIndex = _index
                End If

                _index += 1

            Next

        End If


    End Sub


    ''' <summary>
    ''' Shows the picture in viewimage and keeps its path in viewimage.Tag (SetAllTags keeps that
    ''' Tag), from where SaveProduct writes it back. An empty path or an unreadable file shows no
    ''' picture but keeps the path.
    ''' </summary>
    Friend Sub LoadImage(ByVal _path As String)
        ShowImage(viewimage, labelnoimage, _path)
    End Sub

    ''' <summary>
    ''' The editors' picture box (the category panel's too): shows the file and keeps its path in
    ''' the box's Tag; the no-image label shows when there is no picture.
    ''' </summary>
    Friend Shared Sub ShowImage(ByVal _box As PictureBox, ByVal _noImage As Control, ByVal _path As String)
        ' The picture is cleared first so a failed load leaves none. The Tag is set before
        ' loading, so the path is kept even when the file can't be read.
        _box.Image = Nothing
        _box.Tag = _path
        Try
            ' A missing file is skipped by the Exists check, and a file that can't be opened or
            ' decoded is caught below; both leave Image as Nothing.
            If _path <> "" AndAlso System.IO.File.Exists(_path) Then
                Using _stream As New System.IO.FileStream(_path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    Using _picture As System.Drawing.Image = System.Drawing.Image.FromStream(_stream)
                        ' A 32-bit copy: the file is not held open, and Mono draws every format.
                        _box.Image = New System.Drawing.Bitmap(_picture)
                    End Using
                End Using
            End If
        Catch ex As Exception
        End Try
        ' The no-image label is shown exactly when no picture was loaded.
        _noImage.Visible = (_box.Image Is Nothing)
    End Sub

    ''' <summary>
    ''' Lists every category below the node (the tree's shop items) once, with the node's text and
    ''' the node's Tag, the category's file path. Products and info pages are not listed.
    ''' </summary>
    Friend Sub PopulateSourceCategoryList(ByVal _node As TreeNode)
        ' A Nothing node adds nothing, for example when the items node can't be found.
        If _node Is Nothing Then Exit Sub

        For Each _child As TreeNode In _node.Nodes
            If _child.Tag IsNot Nothing Then
                Dim _file As String = _child.Tag.ToString
                ' Keeps only the file name; "...\ca12.xml" becomes "ca12.xml". With no backslash,
                ' LastIndexOf gives -1 and nothing is removed.
                _file = _file.Remove(0, _file.LastIndexOf("\") + 1)

                ' Only ca*.xml entries are listed, and the recursion goes only into them, so nodes
                ' under anything else are never visited.
                If _file.StartsWith("ca") AndAlso _file.EndsWith(".xml") Then
                    ' A category linked from several parents appears in the tree under each.
                    Dim _listed As Boolean = False
                    ' This is a linear scan comparing Tags as strings, so a category reached from
                    ' several parents is added only once.
                    For Each _item As ListViewItem In list_categories_source.Items
                        If _item.Tag.ToString.Equals(_child.Tag.ToString) Then _listed = True
                    Next
                    If Not _listed Then
                        Dim _newItem As New ListViewItem(_child.Text)
                        _newItem.Tag = _child.Tag.ToString
                        list_categories_source.Items.Add(_newItem)
                    End If

                    ' Child categories are visited after their parent, so each one follows its
                    ' parent in the list unless it was already listed.
                    PopulateSourceCategoryList(_child)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' One item per category of the product. The Tag is built as the tree builds its Tags (shop
    ''' folder, id, ".xml"), because LoadProduct matches the two lists by Tag.
    ''' </summary>
    Friend Sub PopulateDestinationCategoryList()
        For Each _id As String In Product.GetCategories()
            ' The shop folder path is joined to the id with no separator added, the same way
            ' SaveCategoryLinks builds its paths, so the Tags compare equal.
            Dim _file As String = GoApplication.ShopData.GetFilePath() & _id & ".xml"
            Dim _name As String = _id
            ' If the name can't be read, the item shows the bare id.
            Try
                _name = GetXml.GetNameFromXML(_file)
            Catch ex As Exception
            End Try
            Dim _item As New ListViewItem(_name)
            _item.Tag = _file
            list_categories_destination.Items.Add(_item)
        Next
    End Sub

    ''' <summary>
    ''' The reverse of LoadProduct: the option on screen and every control go back into Product, the
    ''' category list is applied to both sides, and the product file is written. A PreSave handler
    ''' can veto by setting its flag to False.
    ''' </summary>
    Friend Sub SaveProduct()

        Dim _ok As Boolean = True
        ' A veto returns before anything in Product is changed.
        RaiseEvent PreSave(_ok)
        If Not _ok Then Exit Sub

        ' The option on screen goes into Product first, before the other fields are copied.
        SaveOption(_currentOptionIndex)

        ' The name and exclusion are captured before the controls overwrite them; after saving, a
        ' change in either triggers a tree rebuild.
        Dim _oldName As String = Product.GetName()
        Dim _wasExcluded As Boolean = Product.GetExclude()

        'Details
        Product.SetExclude(checkExclude.Checked)
        Product.AltIncFile = textboxAltinc.Text
        Product.AltIncCATFile = textboxCATAltinc.Text
        Product.AltIncCATClass = textboxCATAltClass.Text
        Product.SetName(textName.Text)
        Product.SetPrice(up_down_price.GetValue())
        Product.SetDefaultQauntity(CInt(up_down_default_qauntity.GetValue()))
        ' The box shows the file id when no shopkeeper id is set; that is kept unset.
        If textShopkeeperID.Text <> Product.GetShopkeeperID() Then Product.SetShopkeeperID(textShopkeeperID.Text)
        Product.SetMetatitle(text_metatitle.Text)
        Product.SetMetadescription(text_metadescription.Text)
        Product.SetKeywords(textKeywords.Text)
        Product.SetShortDescription(textShortDesc.Text)
        Product.SetDescription(textDetailedDesc.Text)

        'Tax: the combo shows "name @ rate%", the product keeps the name
        Product.SetTaxExempt(check_tax_exclude.Checked)
        Dim _taxName As String = comboTaxItems.Text
        ' "VAT @ 20.00%" becomes "VAT"; the blank entry has no " @ " and is stored as "".
        If _taxName.IndexOf(" @ ") > -1 Then _taxName = _taxName.Substring(0, _taxName.IndexOf(" @ "))
        Product.SetTaxRateName(_taxName)

        'Shipping
        Product.SetShippingApply(check_shipping_apply.Checked)
        Product.SetShippingPriceAdjustment(up_down_shipping_fixedPrice.GetValue())
        Product.SetShippingPerWeight(combo_shipping_weights.Text)

        'Image
        If viewimage.Tag Is Nothing Then
            Product.SetImage("")
        Else
            Product.SetImage(viewimage.Tag.ToString)
        End If
        Product.SetImageAltText(text_image_alt.Text)

        'Thumb
        If radioThumbWidth.Checked Then
            Product.SetThumbAspect("X")
        Else
            Product.SetThumbAspect("Y")
        End If
        Product.SetThumbY(up_down_ThumbHeight.GetValue())
        Product.SetThumbX(up_down_ThumbWidth.GetValue())

        ' Stock
        Product.SetOutOfStock(Chk_out_of_stock.Checked)
        Product.SetOutOfStockCaption(txt_out_of_stock.Text)

        'User Fields
        Product.UserString1 = TextBoxUserString1.Text
        Product.UserString2 = TextBoxUserString2.Text
        Product.UserString3 = TextBoxUserString3.Text
        Product.UserString4 = TextBoxUserString4.Text
        Product.UserString5 = TextBoxUserString5.Text
        Product.UserString6 = TextBoxUserString6.Text
        Product.UserString7 = TextBoxUserString7.Text
        Product.UserString8 = TextBoxUserString8.Text
        Product.UserString9 = TextBoxUserString9.Text
        Product.UserString10 = TextBoxUserString10.Text

        Product.UserNumber1 = UserNumer1.GetValue()
        Product.UserNumber2 = UserNumer2.GetValue()
        Product.UserNumber3 = UserNumer3.GetValue()
        Product.UserNumber4 = UserNumer4.GetValue()
        Product.UserNumber5 = UserNumer5.GetValue()
        Product.UserNumber6 = UserNumer6.GetValue()
        Product.UserNumber7 = UserNumer7.GetValue()
        Product.UserNumber8 = UserNumer8.GetValue()
        Product.UserNumber9 = UserNumer9.GetValue()
        Product.UserNumber10 = UserNumer10.GetValue()

        Product.UserFlag1 = chkUserFlag1.Checked
        Product.UserFlag2 = chkUserFlag2.Checked
        Product.UserFlag3 = chkUserFlag3.Checked
        Product.UserFlag4 = chkUserFlag4.Checked
        Product.UserFlag5 = chkUserFlag5.Checked
        Product.UserFlag6 = chkUserFlag6.Checked
        Product.UserFlag7 = chkUserFlag7.Checked
        Product.UserFlag8 = chkUserFlag8.Checked
        Product.UserFlag9 = chkUserFlag9.Checked
        Product.UserFlag10 = chkUserFlag10.Checked

        '2,3 Images
        Product.Picture2 = TextImage2.Text
        Product.AltPicture2 = TextAltImage2.Text
        Product.Picture3 = TextImage3.Text
        Product.AltPicture3 = TextAltImage3.Text

        'Related products
        Product.RelatedProduct1 = RelatedProductKey(combo_related_1, Product.RelatedProduct1)
        Product.RelatedProduct2 = RelatedProductKey(combo_related_2, Product.RelatedProduct2)
        Product.RelatedProduct3 = RelatedProductKey(combo_related_3, Product.RelatedProduct3)
        Product.RelatedProduct4 = RelatedProductKey(combo_related_4, Product.RelatedProduct4)
        Product.RelatedProduct5 = RelatedProductKey(combo_related_5, Product.RelatedProduct5)
        Product.RelatedProduct6 = RelatedProductKey(combo_related_6, Product.RelatedProduct6)

        'Hotspots
        Product.SetHotspot1(WebControl1.GetHtml())
        Product.SetHotspot2(WebControl2.GetHtml())
        Product.SetHotspot3(WebControl3.GetHtml())

        'Categories
        Dim _linksChanged As Boolean = SaveCategoryLinks()

        Product.Save()

        ' The shop tree is rebuilt only when a category link, the name or the exclusion changed;
        ' other edits leave it as it is.
        If _linksChanged OrElse _oldName <> Product.GetName() OrElse _wasExcluded <> Product.GetExclude() Then
            GoApplication.RepopulateShopTree()
        End If

        ' After saving, the panel goes back to view and PostSave is raised; this point is not
        ' reached when PreSave vetoes.
        SetStatus(0)
        RaiseEvent PostSave()

    End Sub

    ''' <summary>
    ''' The combos show product names; AllProducts maps the chosen name back to the product id (as
    ''' the combos' SelectedIndexChanged handlers do). With nothing chosen the stored id stays.
    ''' </summary>
    Private Function RelatedProductKey(ByVal _combo As Windows.Forms.ComboBox, ByVal _current As String) As String
        ' With no selection the stored id is kept.
        If _combo.SelectedItem Is Nothing Then Return _current
        Dim _key As Object = GoApplication.AllProducts.ReturnKey(_combo.SelectedItem.ToString())
        ' A name that AllProducts can't map back to an id also keeps the stored id.
        If _key Is Nothing Then Return _current
        Return _key.ToString
    End Function

    ''' <summary>
    ''' The destination list is what the product belongs to. Each category added there gets the
    ''' product and each one taken away loses it; CategoryData.AddProduct / RemoveProduct change
    ''' both sides and save the category file. Returns True when a link changed.
    ''' </summary>
    Private Function SaveCategoryLinks() As Boolean
        ' The product's file name is what the categories add or remove.
        Dim _productFile As String = Product.GetFileName(True)
        Dim _changed As Boolean = False

        ' The wanted set is the destination list's Tags, which are category file paths.
        Dim _wanted As New ArrayList
        For Each _item As ListViewItem In list_categories_destination.Items
            _wanted.Add(_item.Tag.ToString)
        Next

        ' The current set is built from the product's ids exactly as
        ' PopulateDestinationCategoryList builds its Tags, so unchanged categories compare equal.
        Dim _current As New ArrayList
        For Each _id As String In Product.GetCategories()
            _current.Add(GoApplication.ShopData.GetFilePath() & _id & ".xml")
        Next

        ' Each path in the wanted set but not the current one is added to its category; the
        ' comparison is exact and case-sensitive.
        For Each _categoryFile As String In _wanted
            If Not _current.Contains(_categoryFile) Then
                GoCategories.GetCategory(_categoryFile).AddProduct(_productFile, -1, True)
                _changed = True
            End If
        Next

        ' Each path in the current set but not the wanted one has the product removed from that
        ' category.
        For Each _categoryFile As String In _current
            If Not _wanted.Contains(_categoryFile) Then
                GoCategories.GetCategory(_categoryFile).RemoveProduct(_productFile, True)
                _changed = True
            End If
        Next

        ' These lists and the flag are reset once the link changes have been applied.
        AddedCategories.Clear()
        RemovedCategories.Clear()
        newCatAdded = False

        Return _changed
    End Function


End Class
