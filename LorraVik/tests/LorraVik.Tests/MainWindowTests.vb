' Drives the shop editor window through its real controls and checks both what the window shows
' and what ends up in the shop files. The helpers at the top simulate user input. Raise calls a
' control's protected On... method through reflection, so the form's own handlers run. ClickNode,
' KeyIn, TypeLabel and ClickRow build on Raise. Each test builds a shop on disk, opens the form,
' acts, closes it, then reads the files back with a fresh ShopData. Many actions repopulate the
' tree through timerPopulateShopItems, so tests wait for that timer to stop before asserting.
Imports System.Reflection
Imports Key = System.Windows.Forms.Keys
Imports LorraVik
Imports LorraVik.Classes

''' <summary>
''' The main window's jobs behind the expiry check (J1-J8, J17-J21): the real buttons, dialogs and
''' handlers, and what they leave in the window and in the shop files.
''' </summary>
<Collection("ShopForm")>
Public Class MainWindowTests

    ''' <summary>A shop holding category "Teas" with product "Green Tea", made by the program's data classes.</summary>
    Private Shared Function TeaShop(Optional ByRef cat As String = Nothing, Optional ByRef prod As String = Nothing) As String
        ' Both keys come from the same ShopData read before either file exists, and the files are
        ' named file path & key & ".xml". The paths are handed back through the ByRef parameters
        ' so tests can reopen the category and product files directly.
        Dim file As String = NewShop("Tea")
        Dim sd As New ShopData(file)
        cat = sd.GetFilePath & sd.GetNextCategoryKey & ".xml"
        CategoryData.Create(file, cat, "Teas")
        prod = sd.GetFilePath & sd.GetNextProductKey & ".xml"
        ProductData.Create(prod, "Green Tea", cat)
        Return file
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On... method.</summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal onMethod As String, ByVal args As EventArgs)
        ' The lookup matches the parameter type exactly against args.GetType(), so the args object
        ' must be of the type the On... method declares, such as KeyEventArgs for OnKeyUp or
        ' DragEventArgs for OnDragDrop. If no method matches, GetMethod yields Nothing and Invoke
        ' fails with a NullReferenceException.
        target.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    Private Shared Function Ctl(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        ' Find with searchAllChildren True also reaches controls nested in panels. The first match
        ' is used, and an absent name throws IndexOutOfRangeException instead of returning
        ' Nothing.
        Return CType(owner.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Types the text into the box and releases the key there.</summary>
    Private Shared Sub KeyIn(ByVal box As Control, ByVal text As String, ByVal key As Key)
        ' The text is set before the key event so the handler reads the final text. Only KeyUp is
        ' raised, so handlers bound to KeyDown or KeyPress never see this key.
        box.Text = text
        Raise(box, "OnKeyUp", New KeyEventArgs(key))
    End Sub

    ''' <summary>A mouse click on a tree node: down, select, up.</summary>
    Private Shared Sub ClickNode(ByVal f As ShopForm, ByVal node As TreeNode, Optional ByVal button As MouseButtons = MouseButtons.Left)
        ' EnsureVisible makes the node's Bounds real client coordinates. The mouse args then point
        ' 2 pixels inside the node's top-left corner, so code that hit-tests the position finds
        ' this node.
        node.EnsureVisible()
        Dim a As New MouseEventArgs(button, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0)
        ' A left press on the node already selected opens its label for editing (Mono does it at once).
        If button = MouseButtons.Right OrElse f.treeViewMain.SelectedNode IsNot node Then Raise(f.treeViewMain, "OnMouseDown", a)
        ' Raising MouseDown does not change the selection, so the node is selected directly before
        ' MouseUp, which is where the form reacts to the click.
        f.treeViewMain.SelectedNode = node
        Raise(f.treeViewMain, "OnMouseUp", a)
    End Sub

    ''' <summary>Types a label into the tree's edit box (opening it when needed) and presses Enter.</summary>
    Private Shared Sub TypeLabel(ByVal f As ShopForm, ByVal label As String)
        Dim node As TreeNode = f.treeViewMain.SelectedNode
        ' Some menu items already open the label for editing, and calling BeginEdit again is
        ' avoided in that case.
        If Not node.IsEditing Then node.BeginEdit()
        ' If no edit box is found this is Nothing, and the next line throws.
        Dim box As TextBox = EditBox(f.treeViewMain)
        box.Text = label
        ' Enter on KeyDown is what commits the label, so the tree's AfterLabelEdit logic runs as
        ' for a real user.
        Raise(box, "OnKeyDown", New KeyEventArgs(Key.Enter))
        ' Callers search the tree right after this, so the wait lets a repopulation finish first.
        WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
    End Sub

    ''' <summary>The label edit box a tree or list shows while a label is edited.</summary>
    Private Shared Function EditBox(ByVal owner As Control) As TextBox
        ' The search is depth-first and returns the first TextBox at any depth. It returns Nothing
        ' when no control holds one.
        For Each c As Control In owner.Controls
            Dim box As TextBox = If(TryCast(c, TextBox), EditBox(c))
            If box IsNot Nothing Then Return box
        Next
        Return Nothing
    End Function

    Private Shared Sub ClickRow(ByVal list As ListView, ByVal index As Integer)
        ' Clearing first leaves exactly one selected row. The row is chosen through Selected,
        ' while the mouse position stays fixed at (1,1).
        list.SelectedItems.Clear()
        list.Items(index).Selected = True
        Raise(list, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    Private Shared Function Texts(ByVal list As ListView) As String
        ' Each row becomes "Text=second column", joined by commas, for example
        ' "VAT=20.00%,Zero=0.00%". A row with fewer than two subitems throws.
        Return String.Join(",", list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "=" & i.SubItems(1).Text))
    End Function

    ''' <summary>The captions of the items the tree's right-click menu shows.</summary>
    Private Shared Function Shown(ByVal f As ShopForm) As String
        ' Items the menu hides for the clicked node report Available False, so only the shown
        ' captions remain, in menu order.
        Return String.Join(",", f.treeViewMain.ContextMenuStrip.Items.Cast(Of ToolStripItem).Where(Function(i) i.Available).Select(Function(i) i.Text))
    End Function

    ''' <summary>
    ''' This is a pre-order depth-first search: a parent is tested before its children, and earlier
    ''' siblings before later ones. With duplicate texts, such as a product copied into two
    ''' categories, it returns the first one in tree order, and Nothing when there is no match.
    ''' </summary>
    Private Shared Function Find(ByVal nodes As TreeNodeCollection, ByVal text As String) As TreeNode
        For Each n As TreeNode In nodes
            If n.Text = text Then Return n
            Dim inner As TreeNode = Find(n.Nodes, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub J1_LoadShopFillsTreeCountersTabsAndRecentShop()
        Dim file As String = TeaShop()
        ' The FTP host and meta title are written to the file before the window opens, so the test
        ' checks that loading shows values that were already stored.
        Dim sd As New ShopData(file)
        sd.SetFTPHostname("ftp.tea.example")
        sd.SetMetatitle("Fine teas")
        sd.Save(True)
        Dim f As ShopForm = OpenShopForm(file)
        Try
            Dim items As TreeNode = ShopHelper.getRefToItemsNode
            Assert.Equal("Teas/Green Tea", items.Nodes(0).Text & "/" & items.Nodes(0).Nodes(0).Text)
            ' The counters read one category and one product, as TeaShop made them.
            Assert.Equal("1 1", f.labelNumCatsValue.Text & " " & f.labelNumProdsValue.Text)
            Assert.Equal("ftp.tea.example|Fine teas", f.textBoxFTPHostname.Text & "|" & f.text_metatitle.Text)
            Assert.True(f.ButtonPrevious1.Visible)
            Assert.Equal("Tea", f.ButtonPrevious1.Text)
            Assert.True(items.IsExpanded)
            ' Captions come from config\languages\English\shop.lan, not the designer's #...# placeholders.
            Assert.Equal("Number of Products|Add", f.labelNumProducts.Text & "|" & f.button_zone_add.Text)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J2_OpenAnotherShopFromTheSelector()
        Dim first As String = NewShop("First")
        Dim second As String = NewShop("Second")
        Dim f As ShopForm = OpenShopForm(first)
        Try
            ' The items node is selected before the selector is opened.
            ClickNode(f, ShopHelper.getRefToItemsNode)
            ' Both shops are appended to persist.xml's shops list so that the selection dialog has
            ' them as rows.
            Dim persist As String = StartupFolder & "\config\persist.xml"
            Dim doc As New XmlDocument
            doc.Load(persist)
            For Each shop As String In {first, second}
                doc.SelectSingleNode("/persist/shops").AppendChild(doc.CreateElement("shop")).InnerText = shop
            Next
            doc.Save(persist)
            Answer(DialogResult.OK, Sub() f.ButtonOpen.PerformClick(),
                   Sub(d)
                       Dim list As ListView = Ctl(Of ListView)(d, "listViewSelection")
                       ' The row is picked by its Tag, which holds the shop's path.
                       ' Double-clicking it must accept the dialog with OK.
                       list.Items.Cast(Of ListViewItem).First(Function(i) i.Tag.ToString = second).Selected = True
                       Raise(list, "OnDoubleClick", EventArgs.Empty)
                       Assert.Equal(DialogResult.OK, d.DialogResult)
                   End Sub)
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            Assert.Equal("Second", f.text_name.Text)
            ' The most recently opened shop comes first: Second, then First.
            Assert.Equal("Second|First", f.ButtonPrevious1.Text & "|" & f.ButtonPrevious2.Text)
            f.ButtonPrevious2.PerformClick()
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            Assert.Equal("First", f.text_name.Text)
            ' Cancel at the save question keeps the open shop.
            f.text_metatitle.Text = "Changed"
            Answer(DialogResult.Cancel, Sub() f.ButtonPrevious2.PerformClick())
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            Assert.Equal("First", f.text_name.Text)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J3_SaveWritesTheShopSettingsAndReloadShowsThem()
        Dim file As String = NewShop("Plain")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            f.text_name.Text = "Saved"
            ' The currency is entered as the symbol but stored as "2", as the assertion below
            ' shows, and reloading turns it back into "€".
            f.combo_currency.Text = "€"
            f.text_metatitle.Text = "Title"
            f.text_metadescription.Text = "Desc"
            f.text_keywords.Text = "tea, pots"
            f.textWebAddress.Text = "www.saved.example"
            f.txtdefaultimagepath.Text = "/pictures"
            f.up_down_thumbx.Value = 150
            ' Choosing the height radio is stored as thumb aspect "Y".
            f.Radimageheight.Checked = True
            f.textBreadSeperator.Text = " / "
            f.ButtonSave.PerformClick()
        Finally
            CloseShopForm()
        End Try
        Dim sd As New ShopData(file)
        ' The expected values line up with the reads in order: name, currency code, meta title,
        ' description, keywords, web address, image path, thumb width, aspect, breadcrumb
        ' separator.
        Assert.Equal("Saved|2|Title|Desc|tea, pots|www.saved.example|/pictures|150|Y| / ",
                     String.Join("|", sd.GetName, sd.GetCurrency, sd.GetMetaTitle, sd.GetMetadescription, sd.GetKeywords, sd.webaddress,
                                 sd.GetDefaultImagePath, sd.GetThumbx, sd.GetThumbAspect, sd.CurrentShopOptions.BreadCrumbSeparator))
        f = OpenShopForm(file)
        Try
            Assert.Equal("Saved|€|150|True", f.text_name.Text & "|" & f.combo_currency.Text & "|" & f.up_down_thumbx.Value & "|" & f.Radimageheight.Checked)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J4_TaxesAddEditDeleteAndDefault()
        Dim file As String = NewShop("Tax")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            ' Emptying the list first makes the expected contents exact, whatever taxes a new shop
            ' starts with.
            f.list_tax.Items.Clear()
            ' Enter in the name box takes the dialog's OK.
            Answer(DialogResult.OK, Sub() f.button_tax_add.PerformClick(),
                   Sub(d)
                       Ctl(Of NumericUpDown)(d, "rate").Value = 20
                       KeyIn(Ctl(Of TextBox)(d, "Myname"), "VAT", Key.Enter)
                       Assert.Equal(DialogResult.OK, d.DialogResult)
                   End Sub)
            ' The second tax keeps the dialog's default rate, which is listed as 0.00%.
            Answer(DialogResult.OK, Sub() f.button_tax_add.PerformClick(), Sub(d) Ctl(Of TextBox)(d, "Myname").Text = "Zero")
            ' Rates are shown with two decimals and a percent sign.
            Assert.Equal("VAT=20.00%,Zero=0.00%", Texts(f.list_tax))
            ClickRow(f.list_tax, 0)
            ' Double-clicking the selected VAT row opens the edit dialog, and the rate is changed
            ' to 17.5.
            Answer(DialogResult.OK, Sub() Raise(f.list_tax, "OnDoubleClick", EventArgs.Empty), Sub(d) Ctl(Of NumericUpDown)(d, "rate").Value = 17.5D)
            ClickRow(f.list_tax, 1)
            ' Row 1 is "Zero". Yes answers the delete confirmation.
            Answer(DialogResult.Yes, Sub() f.button_tax_delete.PerformClick())
            ClickRow(f.list_tax, 0)
            f.Btn_SetDefaultTax.PerformClick()
            Assert.Equal("VAT=17.50%", Texts(f.list_tax))
            ' The shipping tax combo follows the tax list, so VAT becomes its first entry.
            Assert.Equal("VAT", f.combo_shipping_tax.Items(0))
            f.ButtonSave.PerformClick()
        Finally
            CloseShopForm()
        End Try
        Dim sd As New ShopData(file)
        ' In the file the rate is a plain number ("17.5"), without the list's formatting.
        Assert.Equal("VAT=17.5", String.Join(",", sd.GetTaxList.Cast(Of DictionaryEntry).Select(Function(e) e.Key & "=" & e.Value)))
        Assert.Equal("VAT 17.5", sd.GetDefaultTaxName & " " & sd.GetDefaultTaxRate)
    End Sub

    <Fact>
    Public Sub J5_ZonesAddRenameSelectDeletePolicyAndSplicesAreSaved()
        Dim file As String = NewShop("Ship")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            f.DockShipping.PerformClick()
            ' New zones are appended after the existing ones, so the first added zone sits at
            ' index n and the second at n + 1.
            Dim n As Integer = f.list_zones.Items.Count
            ' A new shop's zones start with the default weight table, which reads back as their splice.
            Assert.True(GoApplication.ShopData.getZoneByName("Zone 2").GetWeightSplice.Count > 0)
            Answer(DialogResult.OK, Sub() f.button_zone_add.PerformClick(),
                   Sub(d)
                       Assert.Equal("New zone: Zone name", d.Text & ": " & Ctl(Of Label)(d, "label_zone_name").Text)
                       KeyIn(Ctl(Of TextBox)(d, "myname"), "Europe", Key.Enter)
                       Assert.Equal(DialogResult.OK, d.DialogResult)
                   End Sub)
            ' The box is keyed with the name's last letter instead of Enter.
            Answer(DialogResult.OK, Sub() f.button_zone_add.PerformClick(), Sub(d) KeyIn(Ctl(Of TextBox)(d, "myname"), "World", Key.D))
            ClickRow(f.list_zones, n)
            ' Row n is the first added zone, "Europe", which is renamed "EU" here.
            Answer(DialogResult.OK, Sub() f.button_zone_edit.PerformClick(), Sub(d) KeyIn(Ctl(Of TextBox)(d, "myname"), "EU", Key.U))
            Assert.Equal("EU", f.text_zone_title.Text)
            ' Confirming the zone's own name is no clash.
            Modals(Sub() f.button_zone_edit.PerformClick(), Sub(d) d.DialogResult = DialogResult.OK)
            Assert.Equal("EU", f.text_zone_title.Text)
            ' Per item: a spliced table with one row, through the nested item dialog.
            f.radioPerItem.PerformClick()
            Answer(DialogResult.OK, Sub() f.button_splice_price.PerformClick(),
                   Sub(d)
                       Ctl(Of CheckBox)(d, "check_splicing").Checked = True
                       Answer(DialogResult.OK, Sub() Ctl(Of Button)(d, "buttonAdd").PerformClick(),
                              Sub(o)
                                  Ctl(Of NumericUpDown)(o, "rate").Value = 2.5D
                                  KeyIn(Ctl(Of TextBox)(o, "Myname"), "10", Key.D0)
                              End Sub)
                       Ctl(Of Button)(d, "buttonOK").PerformClick()
                       Assert.Equal(DialogResult.OK, d.DialogResult)
                   End Sub)
            Assert.True(f.check_splic_item.Checked)
            f.radioPercent.PerformClick()
            ' The percentage policy then replaces per-item as the zone's policy, with a rate of
            ' 12.5.
            Answer(DialogResult.OK, Sub() f.button_splice_percentage.PerformClick(), Sub(d) Ctl(Of NumericUpDown)(d, "SF4_NumericUpDown1").Value = 12.5D)
            f.check_zone_enable.Checked = True
            f.check_zone_tax_exempt.Checked = True
            ' The amount column reads 0.00 for both new zones, and the third column below shows
            ' the percentage.
            Assert.EndsWith("EU=0.00,World=0.00", Texts(f.list_zones))
            Assert.Equal("12.50%", f.list_zones.Items(n).SubItems(2).Text)
            ' Row n + 1 is "World". Deleting it leaves n + 1 rows.
            ClickRow(f.list_zones, n + 1)
            f.button_zone_delete.PerformClick()
            Assert.Equal(n + 1, f.list_zones.Items.Count)
            ' EU is selected again so it is the zone shown in the details when saving.
            ClickRow(f.list_zones, n)
            f.ButtonSave.PerformClick()
        Finally
            CloseShopForm()
        End Try
        Dim sd As New ShopData(file)
        Assert.Null(sd.getZoneByName("World"))
        Dim z As ZoneDetails = sd.getZoneByName("EU")
        ' The expected values trace the edits: policy perpercent, rate 12.5, enabled, tax exempt,
        ' item-spliced with the one row added above.
        Assert.Equal("perpercent 12.5 True True True 1", String.Join(" ", z.policy, z.getPercentRate, z.getEnabled, z.getTaxExempt, z.isItemSpliced, z.GetItemSplice.Count))
        f = OpenShopForm(file)
        Try
            f.DockShipping.PerformClick()
            ' With World deleted, EU is the last row after reloading.
            ClickRow(f.list_zones, f.list_zones.Items.Count - 1)
            Assert.Equal("EU|True", f.text_zone_title.Text & "|" & f.radioPercent.Checked)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J6_OptionListsAndTheirItems()
        Dim file As String = NewShop("Opt")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            f.DockOptions.PerformClick()
            Answer(DialogResult.OK, Sub() f.buttonOptionAdd.PerformClick(),
                   Sub(d)
                       KeyIn(Ctl(Of TextBox)(d, "myname"), "Blend", Key.Enter)
                       Assert.Equal(DialogResult.OK, d.DialogResult)
                   End Sub)
            Answer(DialogResult.OK, Sub() f.buttonOptionAdd.PerformClick(), Sub(d) KeyIn(Ctl(Of TextBox)(d, "myname"), "Pack", Key.K))
            ' Pack was added last, so Count - 2 is Blend, which receives the items.
            ClickRow(f.listOptions, f.listOptions.Items.Count - 2)
            For Each item As String In {"Large", "Small"}
                Answer(DialogResult.OK, Sub() f.buttonOptionItemAdd.PerformClick(),
                       Sub(d)
                           ' The captions checked here come from the option item dialog's language
                           ' entries.
                           Assert.Equal("Option item: Option name, Adjustment, &Add, &Cancel", d.Text & ": " & String.Join(", ", {"label_name", "label_adjustment", "buttonOk", "buttonCancel"}.Select(Function(n) Ctl(Of Control)(d, n).Text)))
                           Ctl(Of NumericUpDown)(d, "rate").Value = 1.5D
                           KeyIn(Ctl(Of TextBox)(d, "Myname"), item, Key.E)
                       End Sub)
            Next
            ClickRow(f.listOptionItems, 0)
            ' Row 0 is "Large", whose adjustment becomes 2.
            Answer(DialogResult.OK, Sub() f.buttonOptionItemEdit.PerformClick(), Sub(d) Ctl(Of NumericUpDown)(d, "rate").Value = 2)
            ClickRow(f.listOptionItems, 1)
            ' Row 1 is "Small", which is removed after a Yes to the confirmation.
            Answer(DialogResult.Yes, Sub() f.buttonOptionItemDelete.PerformClick())
            ' Blend is still the selected option, so the edit renames it "Blends".
            Answer(DialogResult.OK, Sub() f.buttonOptionEdit.PerformClick(), Sub(d) KeyIn(Ctl(Of TextBox)(d, "myname"), "Blends", Key.S))
            ' The last row is Pack, which is deleted.
            ClickRow(f.listOptions, f.listOptions.Items.Count - 1)
            Answer(DialogResult.Yes, Sub() f.buttonOptionDelete.PerformClick())
            f.ButtonSave.PerformClick()
        Finally
            CloseShopForm()
        End Try
        Dim sd As New ShopData(file)
        ' Blends is the last option stored in the file, Pack is gone, and only Large remains with
        ' its adjustment of 2.
        Assert.Equal("Blends", sd.GetOptions(sd.GetOptions.Count - 1))
        Assert.DoesNotContain("Pack", sd.GetOptions.Cast(Of String))
        Assert.Equal("Large=2.00", String.Join(",", sd.GetOptionItems("Blends").Cast(Of DictionaryEntry).Select(Function(e) e.Key & "=" & e.Value)))
    End Sub

    <Fact>
    Public Sub J7_LinksAddDragExternalMoveRenameDelete()
        Dim file As String = TeaShop()
        Dim f As ShopForm = OpenShopForm(file)
        Try
            f.DockLinks.PerformClick()
            ' Clearing the chosen links makes the expected list exact.
            f.list_chosen_links_main_form.Items.Clear()
            f.treeviewlinks.SelectedNode = Find(f.treeviewlinks.Nodes, "Teas")
            f.buttonLinkAdd.PerformClick()
            f.treeviewlinks.SelectedNode = Find(f.treeviewlinks.Nodes, "Green Tea")
            ' The dragged data is only a string. The tree's selection, set to Green Tea just
            ' above, is in place when the drop is raised.
            Dim drag As New DragEventArgs(New DataObject("Green Tea"), 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Raise(f.list_chosen_links_main_form, "OnDragEnter", drag)
            ' Entering the list must offer Copy, or the drop would not be accepted.
            Assert.Equal(DragDropEffects.Copy, drag.Effect)
            Raise(f.list_chosen_links_main_form, "OnDragDrop", drag)
            Answer(DialogResult.Yes, Sub() f.ButtonLinkExternal.PerformClick(),
                   Sub(d)
                       Ctl(Of TextBox)(d, "text_href_text").Text = "Blog"
                       Ctl(Of TextBox)(d, "text_href_link").Text = "http://blog.example"
                   End Sub)
            ' Shop items link to their name with spaces turned into underscores plus ".htm". The
            ' external link keeps the address as typed.
            Assert.Equal("Teas=Teas.htm,Green Tea=Green_Tea.htm,Blog=http://blog.example", Texts(f.list_chosen_links_main_form))
            f.list_chosen_links_main_form.Items(2).Selected = True
            ' Blog moves from row 2 to row 1, so Green Tea becomes row 2.
            f.LinkUp.PerformClick()
            ' Rename: the list takes the label after its AfterLabelEdit; a name already listed is refused.
            Raise(f.list_chosen_links_main_form, "OnAfterLabelEdit", New LabelEditEventArgs(0, "Our Teas"))
            ' Raising the event does not change the item, so the accepted label is set by hand as
            ' the list view would after the edit.
            f.list_chosen_links_main_form.Items(0).Text = "Our Teas"
            Dim twice As New LabelEditEventArgs(1, "Our Teas")
            ' Blog's rename to a label already listed must be cancelled. The message shown is
            ' answered with OK.
            Answer(DialogResult.OK, Sub() Raise(f.list_chosen_links_main_form, "OnAfterLabelEdit", twice))
            Assert.True(twice.CancelEdit)
            f.list_chosen_links_main_form.SelectedItems.Clear()
            f.list_chosen_links_main_form.Items(2).Selected = True
            Dim before As String = Texts(f.list_chosen_links_main_form)
            ' Apply with nothing chosen in the delete dialog must leave the list unchanged.
            Answer(DialogResult.OK, Sub() f.buttonLinkDelete.PerformClick(), Sub(d) Ctl(Of Button)(d, "buttonApply").PerformClick())
            Assert.Equal(before, Texts(f.list_chosen_links_main_form))
            f.list_chosen_links_main_form.Items(2).Selected = True
            ' Row 2 is now Green Tea. Deleting it leaves Our Teas and Blog, as the saved links
            ' confirm.
            Answer(DialogResult.OK, Sub() f.buttonLinkDelete.PerformClick(), Sub(d) Ctl(Of Button)(d, "buttonDeleteSelected").PerformClick())
            Assert.True(f.buttonLinkDelete.Enabled)
            f.ButtonSave.PerformClick()
        Finally
            CloseShopForm()
        End Try
        Assert.Equal("Our Teas=Teas.htm,Blog=http://blog.example",
                     String.Join(",", New ShopData(file).GetLinks.Cast(Of DictionaryEntry).Select(Function(e) e.Key & "=" & e.Value)))
    End Sub

    <Fact>
    Public Sub J8_TreeNewAndRename()
        Dim cat, prod As String
        Dim file As String = TeaShop(cat, prod)
        Dim f As ShopForm = OpenShopForm(file)
        Try
            ' New items from the tree's menus, each shown on the nodes it serves, captions from shop.lan.
            ClickNode(f, f.treeViewMain.Nodes(0), MouseButtons.Right)
            ' The shop's root node offers only category creation and expanding.
            Assert.Equal("Create Category,Expand/Collapse,Expand All", Shown(f))
            ' The new category's node opens for editing, and TypeLabel names it.
            f.NewCategoryToolStripMenuItem.PerformClick()
            TypeLabel(f, "Herbs")
            ClickNode(f, Find(f.treeViewMain.Nodes, "Herbs"), MouseButtons.Right)
            Assert.Equal("Create Product,Create Category,Rename,Add Link,Delete Links,Delete", Shown(f))
            f.NewProductToolStripMenuItem.PerformClick()
            TypeLabel(f, "Mint")
            ClickNode(f, ShopHelper.getRefToInfoNode, MouseButtons.Right)
            Assert.Equal("Create Info Page,Expand/Collapse,Expand All", Shown(f))
            f.NewInfoToolStripMenuItem.PerformClick()
            TypeLabel(f, "About Tea")
            ClickNode(f, ShopHelper.getRefToItemsNode)
            f.buttonAddCategory.PerformClick()
            ' Escape abandons the new category, so no node keeps the default label.
            Raise(EditBox(f.treeViewMain), "OnKeyDown", New KeyEventArgs(Key.Escape))
            Assert.Null(Find(f.treeViewMain.Nodes, "New Category"))
            ClickNode(f, ShopHelper.getRefToInfoNode)
            f.buttonAddInfo.PerformClick()
            ' The label "about" brings up a message that is answered with OK, and no "New Info
            ' Page" node is left behind.
            Answer(DialogResult.OK, Sub() TypeLabel(f, "about"))
            Assert.Null(Find(f.treeViewMain.Nodes, "New Info Page"))
            ' Two categories (Teas, Herbs) and two products (Green Tea, Mint) are counted. The
            ' escaped category is not counted.
            Assert.Equal("2 2", f.labelNumCatsValue.Text & " " & f.labelNumProdsValue.Text)
            ' The info page is written next to the shop file, with spaces in its name turned into
            ' underscores and ".info" appended.
            Assert.True(IO.File.Exists(Path.GetDirectoryName(file.Replace("\", "/")) & "/About_Tea.info"))
            For Each rename As String() In {({"Herbs", "Herbal"}), ({"Mint", "Peppermint"}), ({"About Tea", "Tea Facts"})}
                ClickNode(f, Find(f.treeViewMain.Nodes, rename(0)), MouseButtons.Right)
                ' Single requires exactly one shown item with the caption Rename.
                f.TreeMenu.Items.Cast(Of ToolStripItem).Single(Function(i) i.Available AndAlso i.Text = "Rename").PerformClick()
                Assert.True(f.treeViewMain.SelectedNode.IsEditing)
                TypeLabel(f, rename(1))
            Next
            Dim herbal As TreeNode = Find(f.treeViewMain.Nodes, "Herbal")
            Assert.Equal("Peppermint", herbal.Nodes(0).Text)
            ' The category's file holds the new name, not just the tree node.
            Assert.Equal("Herbal", New CategoryData(herbal.Tag.ToString).GetName)
            Assert.NotNull(Find(ShopHelper.getRefToInfoNode.Nodes, "Tea Facts"))
            ClickNode(f, f.treeViewMain.Nodes(0))
            ' Renaming the root node renames the shop itself in its file.
            TypeLabel(f, "Renamed Shop")
            Assert.Equal("Renamed Shop", New ShopData(file).GetName)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J8_TreeMoveExcludeDragAndDelete()
        Dim teas, green As String
        Dim file As String = TeaShop(teas, green)
        Dim sd As New ShopData(file)
        ' Herbs is created after Teas, so it starts second in the category order.
        Dim herbs As String = sd.GetFilePath & sd.GetNextCategoryKey & ".xml"
        CategoryData.Create(file, herbs, "Herbs")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            ' Herbs moves above Teas.
            ClickNode(f, Find(f.treeViewMain.Nodes, "Herbs"))
            f.CatUp.PerformClick()
            ' Category order is stored as file keys, and after CatUp the first one is Herbs's file
            ' name without ".xml".
            Assert.Equal(IO.Path.GetFileNameWithoutExtension(herbs.Replace("\", "/")), New ShopData(file).GetCategories(0))
            ' Exclude from the product's menu.
            ClickNode(f, Find(f.treeViewMain.Nodes, "Green Tea"), MouseButtons.Right)
            f.ExcludeToolStripMenuItem.PerformClick()
            ' Exclude is written to the product's file at once, without ButtonSave.
            Assert.True(New ProductData(green).GetExclude)
            ' Its menu's links items: the product becomes a link; the delete-links dialog opens.
            f.AddLinkToolStripMenuItem.PerformClick()
            ' The product becomes the last entry in the links list.
            Assert.Equal("Green Tea=Green_Tea.htm", Texts(f.list_chosen_links_main_form).Split(","c).Last())
            Answer(DialogResult.Cancel, Sub() f.DeleteLinksToolStripMenuItem.PerformClick())
            ' Drag the product onto Herbs.
            Dim node As TreeNode = Find(f.treeViewMain.Nodes, "Green Tea")
            Dim target As TreeNode = Find(f.treeViewMain.Nodes, "Herbs")
            ' DragEventArgs carries screen coordinates, so a point 2 pixels inside Herbs is
            ' converted to the screen.
            Dim p As Drawing.Point = f.treeViewMain.PointToScreen(New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + 2))
            ' The data is the tree node itself. KeyState 0 is a plain drag, which moves the
            ' product.
            Dim drag As New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Raise(f.treeViewMain, "OnDragEnter", drag)
            Raise(f.treeViewMain, "OnDragOver", drag)
            Raise(f.treeViewMain, "OnDragDrop", drag)
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            Assert.Equal(1, New CategoryData(herbs).GetProducts.Count)
            Assert.Equal(0, New CategoryData(teas).GetProducts.Count)
            Assert.Same(target, Find(f.treeViewMain.Nodes, "Green Tea").Parent)
            ' Ctrl-drag (KeyState 9) onto Teas copies it there and keeps it in Herbs; over an empty area nothing drops.
            Dim teasNode As TreeNode = Find(f.treeViewMain.Nodes, "Teas")
            p = f.treeViewMain.PointToScreen(New Drawing.Point(teasNode.Bounds.X + 2, teasNode.Bounds.Y + 2))
            ' KeyState 9 is the left button (1) plus Ctrl (8).
            drag = New DragEventArgs(New DataObject(node), 9, p.X, p.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Raise(f.treeViewMain, "OnDragOver", drag)
            Raise(f.treeViewMain, "OnDragDrop", drag)
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            Assert.Equal({1, 1}, {New CategoryData(teas).GetProducts.Count, New CategoryData(herbs).GetProducts.Count})
            ' The node is found again after the drop instead of reusing the reference held from
            ' before it.
            target = Find(f.treeViewMain.Nodes, "Herbs")
            Assert.NotNull(Find(Find(f.treeViewMain.Nodes, "Teas").Nodes, "Green Tea"))
            Assert.NotNull(Find(target.Nodes, "Green Tea"))
            ' A point near the bottom-left of the client area, where the assertion shows no node
            ' sits.
            p = f.treeViewMain.PointToScreen(New Drawing.Point(2, f.treeViewMain.ClientSize.Height - 2))
            Assert.Null(f.treeViewMain.GetNodeAt(f.treeViewMain.PointToClient(p)))
            drag = New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Raise(f.treeViewMain, "OnDragOver", drag)
            Assert.Equal(DragDropEffects.None, drag.Effect)
            ' Expand/Collapse from the category's menu, Expand All from the shop's.
            ClickNode(f, target, MouseButtons.Right)
            ' The state before the click is kept so the test holds whichever way the node started.
            Dim expanded As Boolean = target.IsExpanded
            f.TreeExpandToolStripMenuItem.PerformClick()
            Assert.NotEqual(expanded, target.IsExpanded)
            ' Collapsing everything first gives Expand All something to change.
            f.treeViewMain.CollapseAll()
            ClickNode(f, f.treeViewMain.Nodes(0), MouseButtons.Right)
            f.ExpandAllToolStripMenuItem.PerformClick()
            Assert.True(target.IsExpanded)
            ' Delete Teas from its menu: Cancel at the save question keeps it, and loading is over.
            ClickNode(f, Find(f.treeViewMain.Nodes, "Teas"), MouseButtons.Right)
            Answer(DialogResult.Cancel, Sub() f.DeleteToolStripMenuItem.PerformClick())
            Assert.True(GoApplication.LoadingComplete)
            ' After No at the save question the deletion goes ahead: the category file and its
            ' node are gone.
            Answer(DialogResult.No, Sub() f.DeleteToolStripMenuItem.PerformClick())
            Assert.False(IO.File.Exists(teas.Replace("\", "/")))
            Assert.Null(Find(f.treeViewMain.Nodes, "Teas"))
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J17_LanguageComboSwitchesTheWindowsCaptionsAndThoseOfWhatOpensNext()
        Dim file As String = TeaShop()
        Dim langs As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config", "languages")
        Dim other As String = Path.Combine(langs, "Testish")
        ' A language named Testish is built from copies of the English files, and two .lan files
        ' are then overwritten with a few keys each.
        Directory.CreateDirectory(other)
        For Each lan As String In Directory.GetFiles(Path.Combine(langs, "English"))
            IO.File.Copy(lan, Path.Combine(other, Path.GetFileName(lan)), True)
        Next
        For Each xml As String In Directory.GetFiles(langs, "english*.xml")
            ' Substring(7) drops the seven letters "english", so the copy keeps the rest of the
            ' file name after "testish".
            IO.File.Copy(xml, Path.Combine(langs, "testish" & Path.GetFileName(xml).Substring(7)), True)
        Next
        IO.File.WriteAllText(Path.Combine(other, "category.lan"), "[Category]" & vbLf & "CategoryMain=&Haupt" & vbLf)
        IO.File.WriteAllText(Path.Combine(other, "shop.lan"), "[Shop]" & vbLf & "labelNumProducts=Produkte" & vbLf & "NewProductToolStripMenuItem=Neues Produkt" & vbLf)
        Dim f As ShopForm = OpenShopForm(file)
        Try
            ' As LoadShopDataOnce lists each language that persist.xml names.
            Dim item As New DevComponents.Editors.ComboItem With {.Text = "Testish"}
            f.ComboBoxItem1.Items.Add(item)
            f.ComboBoxItem1.SelectedItem = item
            f.ComboBoxItem1.PerformClick()
            ' The choice is stored in persist.xml's menu_languages element as its current
            ' attribute.
            Assert.Equal("Testish", ShopHelper.GetAttributeFromXML(ShopHelper.PersistFile, "/persist/menu_languages", "current"))
            ' The main window's captions and menus follow at once.
            Assert.Equal("Produkte|Neues Produkt", f.labelNumProducts.Text & "|" & f.NewProductToolStripMenuItem.Text)
            ClickNode(f, Find(f.treeViewMain.Nodes, "Teas"))
            ' Double-clicking the category opens its panel in the docking bar, and its caption
            ' comes from Testish's category.lan.
            Raise(f.treeViewMain, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("&Haupt", CType(f.DotNetBarManager1.Bars("Bar2").SelectedDockContainerItem.Control, CategoryPanel).CategoryMain.Text)
        Finally
            CloseShopForm()
            ' English is restored and the Testish folder removed, so later tests see English
            ' captions again.
            Global.LorraVik.Language.Language.SetLanguage("English")
            Directory.Delete(other, True)
        End Try
    End Sub

    <Fact>
    Public Sub J18_ThemeGalleryListsThemesAndAClickSetsTheShopTheme()
        Dim file As String = NewShop("Theme")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            Dim buttons As List(Of DevComponents.DotNetBar.ButtonItem) = f.GalleryContainerThemes.SubItems.Cast(Of DevComponents.DotNetBar.ButtonItem).ToList()
            ' The gallery shows shortened captions ending in "...", and sorting keeps the check
            ' independent of gallery order.
            Assert.Equal("Blue grad fluid th...|General grey blue ...", String.Join("|", buttons.Select(Function(b) b.Text).OrderBy(Function(t) t)))
            Dim blue As DevComponents.DotNetBar.ButtonItem = buttons.First(Function(b) b.Text.StartsWith("Blue"))
            blue.PerformClick()
            ' The preview shows the same image object the clicked button holds.
            Assert.Same(blue.Image, f.PictureBox1.Image)
            f.ButtonSave.PerformClick()
            ' The theme is saved under its full name, not the shortened caption.
            Assert.Equal("Blue grad fluid theme", New ShopData(file).GetTheme)
        Finally
            CloseShopForm()
        End Try
        f = OpenShopForm(file)
        Try
            ' After reopening, the preview again shows the saved theme's image.
            Assert.Same(f.GalleryContainerThemes.SubItems.Cast(Of DevComponents.DotNetBar.ButtonItem).First(Function(b) b.Text.StartsWith("Blue")).Image, f.PictureBox1.Image)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J19_HelpWindowFromNewOpensARecentShopAndRemembersDontShowAgain()
        Dim first As String = NewShop("Earlier")
        Dim f As ShopForm = OpenShopForm(first)
        Try
            ' Loading Later makes Earlier the second recent shop, the one shown by LinkShop2.
            f.LoadShop(NewShop("Later"))
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            Dim seen As Boolean = False
            Answer(DialogResult.Cancel, Sub()
                                            f.ButtonNew.PerformClick()
                                            ' The action keeps waiting until the handler has
                                            ' marked the help window as seen.
                                            WaitFor(Function() seen)
                                        End Sub,
                   Sub(d)
                       seen = True
                       Dim link As LinkLabel = Ctl(Of LinkLabel)(d, "LinkShop2")
                       Assert.Equal("Earlier", link.Text)
                       ' When the help window is opened from New, its "don't show again" tick box
                       ' is hidden.
                       Assert.False(Ctl(Of Control)(d, "CheckBoxX1").Visible)
                       ' Clicking the recent-shop link loads that shop into the main window.
                       Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                   End Sub)
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            Assert.Equal("Earlier", f.text_name.Text)
            ' First run: persist.xml's help is empty, so loading a shop opens the window with its tick box.
            Dim persist As New XmlDocument
            persist.Load(ShopHelper.PersistFile)
            ' An empty help value makes loading a shop open the help window, this time with its
            ' tick box.
            persist.SelectSingleNode("/persist/help").InnerText = ""
            persist.Save(ShopHelper.PersistFile)
            seen = False
            Answer(DialogResult.Cancel, Sub()
                                            f.LoadShop(first)
                                            WaitFor(Function() seen)
                                        End Sub,
                   Sub(d)
                       seen = True
                       ' The tick box is set late-bound through Object, so its type is not named
                       ' here.
                       CType(Ctl(Of Control)(d, "CheckBoxX1"), Object).Checked = True
                   End Sub)
            persist.Load(ShopHelper.PersistFile)
            ' Ticking the box stores "NO" as the help value.
            Assert.Equal("NO", persist.SelectSingleNode("/persist/help").InnerText)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J20_ExitAsksToSaveTheShopAndCloses()
        Dim file As String = NewShop("Exit")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            f.text_metatitle.Text = "Changed"
            ' Yes at the save question stores the change before the window closes.
            Answer(DialogResult.Yes, Sub() f.ButtonExit.PerformClick())
            Assert.True(f.IsDisposed)
            Assert.Equal("Changed", New ShopData(file).GetMetaTitle)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub J21_OrderViewerRefreshNavigatesAndKeepsTheShopId()
        Dim file As String = NewShop("Orders")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            f.DockOrderViewer.PerformClick()
            ' Both entries are saved with the shop, as the check after closing shows.
            f.txtShopId.Text = "SHOP-7"
            f.txtShopIdPassword.Text = "secret"
            ' Navigates the tab's browser to the order server (Mono has no engine to show it).
            f.ButtonRefresh.PerformClick()
            f.ButtonSave.PerformClick()
        Finally
            CloseShopForm()
        End Try
        Dim sd As New ShopData(file)
        Assert.Equal("SHOP-7 secret", sd.GetShopId & " " & sd.GetOrderServerPassword)
    End Sub

    <Fact>
    Public Sub ZoneDetailsSaveToTheShownZoneAfterItsTitleBoxChanged()
        Dim file As String = NewShop("Zone")
        Dim f As ShopForm = OpenShopForm(file)
        Try
            f.DockShipping.PerformClick()
            ' Row 1 is the second zone. The title box is edited after the description.
            ClickRow(f.list_zones, 1)
            f.text_zone_description.Text = "Second zone"
            f.text_zone_title.Text = "Typed title"
            f.ButtonSave.PerformClick()
        Finally
            CloseShopForm()
        End Try
        ' The description must land on zone 1 even though its title box was changed before saving.
        Assert.Equal("Second zone", New ShopData(file).getZoneByIndex(1).getDescription)
    End Sub

    <Fact>
    Public Sub RecentShopButtonsKeepTheirShopWhenReordered()
        Dim alpha As String = NewShop("Alpha")
        Dim beta As String = NewShop("Beta")
        Dim f As ShopForm = OpenShopForm(alpha)
        Try
            ' After loading Beta, Alpha is the second recent button, and clicking it reorders both
            ' buttons.
            f.LoadShop(beta)
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            f.ButtonPrevious2.PerformClick()
            WaitFor(Function() Not f.timerPopulateShopItems.Enabled)
            ' Each button's Tag must still hold the path of the shop its caption names.
            Assert.Equal("Alpha=" & alpha & "|Beta=" & beta, f.ButtonPrevious1.Text & "=" & f.ButtonPrevious1.Tag & "|" & f.ButtonPrevious2.Text & "=" & f.ButtonPrevious2.Tag)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub FtpPortOver100LoadsAndSaves()
        Dim file As String = NewShop("Port")
        Dim sd As New ShopData(file)
        ' 2121 is stored before opening, and the port box must show it unchanged.
        sd.SetFTPPort(2121)
        sd.Save(True)
        Dim f As ShopForm = OpenShopForm(file)
        Try
            Assert.Equal(2121D, f.up_down_ftpPort.Value)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowWhenNoShopIsLoaded()
        ' An empty path opens the window with no shop loaded.
        Dim f As ShopForm = OpenShopForm("")
        Try
            ' The tree timer then loads the shop file "" and shows the error of that load.
            Answer(DialogResult.OK, Sub() WaitFor(Function() Not f.timerPopulateShopItems.Enabled))
            ' The start's Else branch finds Sf4firstLoad as the constructor set it (the expiry branch clears it).
            GetType(ShopForm).GetField("Sf4firstLoad", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, True)
            ' Exit must close the window even though no shop was loaded.
            f.ButtonExit.PerformClick()
            Assert.True(f.IsDisposed)
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub DialogKeysQuoteBlocksEnterAndDigitsEnableOk()
        Dim f As ShopForm = OpenShopForm(NewShop("Keys"))
        Try
            Answer(DialogResult.Cancel, Sub() f.button_tax_add.PerformClick(),
                   Sub(d)
                       Dim box As TextBox = Ctl(Of TextBox)(d, "Myname")
                       ' A double quote in the name is typed with Shift+D2 and then Enter. The OK
                       ' button stays disabled, and Enter does not close the dialog.
                       KeyIn(box, "5"" VAT", Key.D2 Or Key.Shift)
                       KeyIn(box, "5"" VAT", Key.Enter)
                       Assert.False(Ctl(Of Button)(d, "okButton").Enabled)
                       Assert.Equal(DialogResult.None, d.DialogResult)
                   End Sub)
            f.DockOptions.PerformClick()
            ClickRow(f.listOptions, 0)
            ClickRow(f.listOptionItems, 0)
            Answer(DialogResult.Cancel, Sub() f.buttonOptionItemEdit.PerformClick(),
                   Sub(d)
                       Dim ok As Button = Ctl(Of Button)(d, "buttonOk")
                       ' The item dialog opens with OK disabled. A key-up in the rate box enables
                       ' it.
                       Assert.False(ok.Enabled)
                       Raise(Ctl(Of NumericUpDown)(d, "rate"), "OnKeyUp", New KeyEventArgs(Key.D5))
                       Assert.True(ok.Enabled)
                       Ctl(Of TextBox)(d, "Myname").Text = ""
                       ' With the name emptied, neither a changed rate nor a key-up enables OK.
                       Ctl(Of NumericUpDown)(d, "rate").Value += 1
                       Assert.False(ok.Enabled)
                       Raise(Ctl(Of NumericUpDown)(d, "rate"), "OnKeyUp", New KeyEventArgs(Key.D5))
                       Assert.False(ok.Enabled)
                   End Sub)
            f.DockShipping.PerformClick()
            ClickRow(f.list_zones, 0)
            Answer(DialogResult.Cancel, Sub() f.button_zone_edit.PerformClick(),
                   Sub(d)
                       Dim box As TextBox = Ctl(Of TextBox)(d, "myname")
                       ' Pressing Enter on the zone's unchanged name does not accept the dialog.
                       KeyIn(box, box.Text, Key.Enter)
                       Assert.Equal(DialogResult.None, d.DialogResult)
                   End Sub)
        Finally
            CloseShopForm()
        End Try
    End Sub

End Class
