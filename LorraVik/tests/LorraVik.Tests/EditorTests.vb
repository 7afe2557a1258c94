' Drives the shop form's three editors the way a user would. Each test makes a new shop and writes
' category or product files straight to disk through CategoryData and ProductData. It then reloads
' the shop so the tree shows them, opens a node with a simulated double-click and works the
' panel's controls. Results are checked in two places: the panel's status label ("Editing..."
' after a change, "View..." after a save) and the XML files, read back by XPath through Xml.
' Dialogs that an action opens are answered by Pick and Design, which pass Answer a callback that
' fills the dialog in. Every test ends in CloseShop, which stops the tree-fill timer before the
' form closes.
Imports LorraVik
Imports LorraVik.Classes

''' <summary>
''' Jobs J9-J11: the category, product and info page editors, opened from the tree into their tabs,
''' and the rules they rest on.
''' </summary>
<Collection("ShopForm")>
Public Class EditorTests

    ' A tree fill still pending when a test ends would run on the closed window (its timer still fires).
    Private Shared Sub CloseShop()
        ' Reading the My.Forms backing field, rather than the ShopForm property, avoids making a
        ' new form just to stop its timer; it is Nothing when no form was ever opened.
        Dim form As ShopForm = Global.LorraVik.My.MyProject.Forms.m_ShopForm
        If form IsNot Nothing Then form.timerPopulateShopItems.Stop()
        CloseShopForm()
    End Sub

    Private Shared Function NewCategory(ByVal name As String) As String
        ' Each call asks the shop for its next category key, so two calls give two different
        ' files; HtmlAreas uses this to make two categories that share one name.
        Dim file As String = GoApplication.ShopData.GetFilePath & GoApplication.ShopData.GetNextCategoryKey & ".xml"
        ' The parent given is the shop file itself, so the category hangs at the top level under
        ' Shop Items; ImportExportTests passes a category file here to nest one.
        CategoryData.Create(GoApplication.ShopData.GetFileName(True), file, name)
        Return file
    End Function

    Private Shared Function NewProduct(ByVal name As String, ByVal category As String) As String
        Dim file As String = GoApplication.ShopData.GetFilePath & GoApplication.ShopData.GetNextProductKey & ".xml"
        ' The product is linked to the category file given, so it appears under that category's
        ' node after Reload.
        ProductData.Create(file, name, category)
        Return file
    End Function

    ''' <summary>Loads the shop again, so the tree shows the items made since.</summary>
    Private Shared Sub Reload(ByVal form As ShopForm)
        ' LoadShop fills the tree on a timer. Waiting until that timer is disabled makes sure
        ' GetTreeNodeByXML can find the new nodes.
        form.LoadShop(GoApplication.ShopData.GetFileName(True))
        WaitFor(Function() Not form.timerPopulateShopItems.Enabled)
    End Sub

    ''' <summary>Double-clicks the item's node in the tree; returns the control of the tab it opened.</summary>
    Private Shared Function OpenNode(ByVal form As ShopForm, ByVal file As String) As Object
        ' The node is selected first because the double-click is raised with no position: the
        ' handler has only the selected node to go by.
        form.treeViewMain.SelectedNode = form.GetTreeNodeByXML(file)
        Raise(form.treeViewMain, "OnDoubleClick", EventArgs.Empty)
        ' The new tab becomes the selected item of Bar2, so its Control is the panel. The result
        ' is Object so that callers can assign it straight to CategoryPanel, ProductPanel or
        ' InfoPanel.
        Return Tabs(form).SelectedDockContainerItem.Control
    End Function

    ''' <summary>A right click on the item's node in the tree (which picks the node's menu).</summary>
    Private Shared Sub RightClick(ByVal form As ShopForm, ByVal file As String)
        Dim node As TreeNode = form.GetTreeNodeByXML(file)
        ' EnsureVisible scrolls the node into view, so its Bounds lie inside the tree. A press 2
        ' pixels inside its top-left corner then lands on the node's row.
        node.EnsureVisible()
        Raise(form.treeViewMain, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0))
    End Sub

    Private Shared Function Tabs(ByVal form As ShopForm) As DevComponents.DotNetBar.Bar
        ' The editors' tabs are the dock items of the bar named "Bar2" in the form's DotNetBar
        ' manager.
        Return form.DotNetBarManager1.Bars("Bar2")
    End Function

    ''' <summary>Raises a control's event as Windows does, through its protected On... method.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal onMethod As String, ByVal e As EventArgs)
        ' The protected On... method runs the control's own handling and then raises the event to
        ' its handlers, as real input would. The lookup covers non-public instance methods, which
        ' includes protected ones inherited from Control.
        c.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Private Shared Function Row(ByVal list As ListView, ByVal text As String) As ListViewItem
        ' First throws when no row has that text, so a missing row fails the test right here.
        Return list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = text)
    End Function

    Private Shared Function Xml(ByVal file As String, ByVal xpath As String) As String
        Dim doc As New XmlDocument
        doc.Load(file)
        Dim node As XmlNode = doc.SelectSingleNode(xpath)
        ' The result is Nothing when the XPath matches nothing, which lets Assert.Null check that
        ' an element or attribute is absent. An attribute that is present but empty gives "".
        Return If(node Is Nothing, Nothing, node.InnerText)
    End Function

    ''' <summary>The file dialog the action opens: the file name typed, then Open.</summary>
    Private Shared Sub Pick(ByVal file As String, ByVal action As Action)
        ' Answer gets OK and the action; this callback fills in the dialog that the action shows.
        Answer(DialogResult.OK, action, Sub(f)
                                            WaitFor(Function() f.Visible)
                                            ' Mono's dialog makes its thumbnails on a thread that calls back into this one; closing it meanwhile can hang.
                                            Dim shown As Date = Now
                                            WaitFor(Function() Now > shown.AddMilliseconds(500))
                                            ' The file-name box is picked as the only kind of
                                            ' ComboBox that accepts typing (not DropDownList), and
                                            ' the button by its text "Open".
                                            f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                                            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                        End Sub)
    End Sub

    ''' <summary>The visual designer the action opens: the HTML typed, then OK (or Cancel).</summary>
    Private Shared Sub Design(ByVal html As String, ByVal result As DialogResult, ByVal action As Action)
        Answer(result, action, Sub(f)
                                   Dim d As WebDesign = CType(f, WebDesign)
                                   ' The HTML is put straight into the designer's web control, as
                                   ' if it had been edited there. OK hands it back to the caller
                                   ' and Cancel drops it; HtmlAreas checks both.
                                   d.SF4WebClass1.InnerHtml = html
                                   If result = DialogResult.OK Then d.ButtonOK.PerformClick() Else d.ButtonCancel.PerformClick()
                               End Sub)
    End Sub

    ''' <summary>A small picture in the shop's folder, where the image dialog then opens.</summary>
    Private Shared Function Picture() As String
        ' A 4x4 bitmap is enough for the dialog and the image box to load. Its name, tea.png, is
        ' what the alt-text checks expect.
        Dim file As String = Path.GetDirectoryName(GoApplication.ShopData.GetFileName(True)) & "/tea.png"
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' Setting the last image path makes the image dialog start in this same folder.
        GlobalSettingsData.SetLastImagePath(Path.GetDirectoryName(file))
        Return file
    End Function

    ''' <summary>
    ''' Publish buttons reach the publisher (whose own tests are elsewhere): its log begins. Any
    ''' message the publisher shows is closed; the page opens through MONO_HELP_VIEWER.
    ''' </summary>
    Private Shared Sub AssertPublishes(ByVal form As ShopForm, ByVal button As DevComponents.DotNetBar.ButtonItem)
        ' The variable names the command true, which exits at once, so opening the page leaves no
        ' viewer running.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "true")
        form.list_log.Items.Clear()
        ' A Windows.Forms timer ticks on the UI thread, so it still fires inside the modal loop
        ' that ShowDialog runs during PerformClick. Each tick sets OK on every open modal form,
        ' which ends that form's dialog.
        Dim closer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(w) w.Modal).ToList()
                                        f.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        closer.Start()
        button.PerformClick()
        ' Disposing stops the timer, so it cannot close dialogs opened by later steps of the test.
        closer.Dispose()
        ' Log rows are matched only by how they end, so the check does not depend on any text
        ' before "Creating Publish Object".
        Assert.Contains(form.list_log.Items.Cast(Of ListViewItem), Function(i) i.Text.EndsWith("Creating Publish Object"))
    End Sub

    <Fact>
    Public Sub J9_CategoryOpensFromTheTreeEditsSavesPublishes()
        Dim form As ShopForm = OpenShopForm(NewShop("Cat Shop"))
        Try
            Dim cat As String = NewCategory("Teas")
            Reload(form)
            Dim p As CategoryPanel = OpenNode(form, cat)
            Assert.Equal("Teas", Tabs(form).SelectedDockContainerItem.Text)
            Assert.Equal("", Placeholders(p))
            p.txtDescription.Text = "Fine teas"
            p.text_metatitle.Text = "Tea title"
            p.CategoryMain.PerformClick()
            ' Checking the alternative include box enables its text box; the name typed there is
            ' saved as the category's altinc attribute.
            p.LabelAltINCFile.Checked = True
            Assert.True(p.textboxAltinc.Enabled)
            p.textboxAltinc.Text = "noprodcat.inc"
            Dim file As String = Picture()
            p.CategoryImage.PerformClick()
            ' Picking the file through the browse dialog loads it into viewimage and fills the alt
            ' text with the bare file name.
            Pick(file, Sub() p.buttonImageBrowse.PerformClick())
            Assert.NotNull(p.viewimage.Image)
            Assert.Equal("tea.png", p.text_image_alt.Text)
            ' Any change puts the panel in "Editing..."; Save turns it back to "View...".
            Assert.Equal("Editing...", p.LabelStatus.Text)
            p.ButtonSave.PerformClick()
            Assert.Equal("View...", p.LabelStatus.Text)
            Dim saved As New CategoryData(cat)
            Assert.Equal("Fine teas", saved.GetDescription())
            ' Image holds the full path that was picked, not just the file name.
            Assert.Equal(file, saved.Image)
            Assert.Equal("noprodcat.inc", Xml(cat, "/category/@altinc"))
            Assert.Equal("Tea title", Xml(cat, "/category/meta/title"))
            ' Publishing runs after the save, so the publisher works on the saved file.
            AssertPublishes(form, p.ButtonPublish)
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub J10_ProductOpensFromTheTreeEditsSavesCloses()
        Dim form As ShopForm = OpenShopForm(NewShop("Prod Shop"))
        Try
            Dim teas As String = NewCategory("Teas")
            Dim cups As String = NewCategory("Cups")
            Dim prod As String = NewProduct("Green", teas)
            Reload(form)
            Dim p As ProductPanel = OpenNode(form, prod)
            Assert.Equal("Green", Tabs(form).SelectedDockContainerItem.Text)
            Assert.Equal("", Placeholders(p))
            p.textName.Text = "Green Tea"
            ' The value is Decimal to match the NumericUpDown's Value.
            p.up_down_price.Value = 4.5D
            p.ProductCategories.PerformClick()
            ' Teas, given when the product was made, is already in the destination list before
            ' anything is added.
            Assert.Equal("Teas", p.list_categories_destination.Items(0).Text)
            p.list_categories_source.Items(0).Selected = True
            p.buttonCategoryAdd.PerformClick()
            p.ButtonSave.PerformClick()
            Assert.Equal("View...", p.LabelStatus.Text)
            Assert.Equal("Green Tea", Xml(prod, "/product/@name"))
            ' The tree node is renamed on its own after Save, so the test waits for that instead
            ' of checking at once.
            WaitFor(Function() form.GetTreeNodeByXML(prod).Text = "Green Tea")
            ' Val always reads a period as the decimal point, so "4.5" compares the same under any
            ' culture.
            Assert.Equal(4.5D, CDec(Val(Xml(prod, "/product/price"))))
            ' A key is its file name without extension. Backslashes are turned into slashes so
            ' GetFileNameWithoutExtension splits the path on Mono too.
            Dim id As String = Path.GetFileNameWithoutExtension(prod.Replace("\", "/"))
            ' The link is written on both sides: Cups lists the product and the product lists
            ' Cups.
            Assert.NotNull(Xml(cups, "/category/products/product[@id='" & id & "']/@id"))
            Assert.NotNull(Xml(prod, "/product/categories/category[@id='" & Path.GetFileNameWithoutExtension(cups.Replace("\", "/")) & "']/@id"))
            AssertPublishes(form, p.ButtonRePublish)
            ' Yes at the shop's question for open editors saves the product, and it is no longer edited.
            p.textName.Text = "Green Teas"
            Answer(DialogResult.Yes, Sub() GoProducts.SaveAllWithCancel(False))
            Assert.Equal("View...", p.LabelStatus.Text)
            p.ButtonItem2.PerformClick()
            Assert.DoesNotContain(Tabs(form).Items.Cast(Of Object), Function(i) i.Text = "Green Tea")
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub J11_LayoutAndInfoPagesOpenThroughTheDesignerAndSave()
        Dim form As ShopForm = OpenShopForm(NewShop("Info Shop"))
        Try
            Dim dat As String = GoApplication.ShopData.GetFilePath
            Dim p As InfoPanel = Nothing
            ' Opening a page (here from the header's menu) shows the visual designer; its OK gives the page its HTML.
            RightClick(form, dat & "header.info")
            Design("<div>Top</div>", DialogResult.OK, Sub() form.HeaderToolStripMenuItem.PerformClick())
            ' Design returns once the designer is answered; by then the page's panel is the
            ' selected tab.
            p = Tabs(form).SelectedDockContainerItem.Control
            ' The HTML from the designer counts as an edit, so the new panel starts in
            ' "Editing...".
            Assert.Equal("Editing...", p.lblStatus.Text)
            p.ButtonSave.PerformClick()
            ' Trim makes the comparison ignore any surrounding whitespace or line breaks in the
            ' saved file.
            Assert.Equal("<div>Top</div>", File.ReadAllText(dat & "header.info").Trim())
            ' A missing left page is made from its template; the saved page stays unchanged.
            Dim header As InfoPanel = p
            Design("<p>Left</p>", DialogResult.OK, Sub() p = OpenNode(form, dat & "left.info"))
            ' Opening a second page leaves the saved header panel in view mode.
            Assert.Equal("View...", header.lblStatus.Text)
            p.ButtonSave.PerformClick()
            Assert.Equal("<p>Left</p>", File.ReadAllText(dat & "left.info").Trim())
            ' Layout pages keep their meta data out of the shop file's info pages.
            Assert.Null(Xml(GoApplication.ShopData.GetFileName(True), "/shop/infopages/page[@id='header' or @id='left']"))
            ' An info page with a space in its name: its file has "_", its entry in the shop file " ".
            form.CreateInfoPage(New TreeNode, "Tea Notes")
            Reload(form)
            Design("<p>Notes</p>", DialogResult.OK, Sub() p = OpenNode(form, dat & "Tea_Notes.info"))
            p.text_metatitle.Text = "About tea"
            p.ButtonSave.PerformClick()
            Dim page As String = "/shop/infopages/page[@id='Tea Notes']"
            Assert.Equal("About tea", Xml(GoApplication.ShopData.GetFileName(True), page & "/@metatitle"))
            ' Cancel after a save closes the tab without a question. The tab is named after the
            ' file, Tea_Notes.info.
            p.ButtonCancel.PerformClick()
            Assert.DoesNotContain(Tabs(form).Items.Cast(Of Object), Function(i) i.Text = "Tea_Notes.info")
            ' The tree's meta data dialog for the same page, from its menu.
            RightClick(form, dat & "Tea_Notes.info")
            ' The meta dialog's keywords box is found by its control name anywhere in the dialog;
            ' OK writes it into the shop file.
            Answer(DialogResult.OK, Sub() form.EditMetaToolStripMenuItem.PerformClick(),
                   Sub(f) f.Controls.Find("text_keywords", True)(0).Text = "tea, cups")
            Assert.Equal("tea, cups", Xml(GoApplication.ShopData.GetFileName(True), page & "/@metakeywords"))
            ' No entry exists under the underscore name, so each page has a single record, keyed
            ' by the name with a space.
            Assert.Null(Xml(GoApplication.ShopData.GetFileName(True), "/shop/infopages/page[@id='Tea_Notes']/@id"))
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingAnEditorAsks_YesSavesNoDiscardsCancelKeepsAndItReopens()
        Dim form As ShopForm = OpenShopForm(NewShop("Ask Shop"))
        Try
            Dim cat As String = NewCategory("Teas")
            Reload(form)
            Dim p As CategoryPanel = OpenNode(form, cat)
            p.txtDescription.Text = "Kept"
            ' Cancel at the close question keeps the same panel open and still editing.
            Answer(DialogResult.Cancel, Sub() p.ButtonCancel.PerformClick())
            Assert.Same(p, Tabs(form).SelectedDockContainerItem.Control)
            Assert.Equal("Editing...", p.LabelStatus.Text)
            ' No closes the tab without saving.
            Answer(DialogResult.No, Sub() p.ButtonCancel.PerformClick())
            Assert.DoesNotContain(Tabs(form).Items.Cast(Of Object), Function(i) i.Text = "Teas")
            ' The description on disk is still the empty one it was created with.
            Assert.Equal("", New CategoryData(cat).GetDescription())
            ' Opened again, then closed by the tab's close button.
            p = OpenNode(form, cat)
            Assert.Equal("", p.txtDescription.Text)
            p.txtDescription.Text = "Saved"
            Dim tab As DevComponents.DotNetBar.DockContainerItem = Tabs(form).SelectedDockContainerItem
            ' Closing the tab itself asks the same question; Yes saves and then disposes the
            ' panel.
            Answer(DialogResult.Yes, Sub() Tabs(form).CloseDockTab(tab))
            Assert.True(p.IsDisposed)
            Assert.Equal("Saved", New CategoryData(cat).GetDescription())
            ' Opening the node again builds a new panel that reads the saved file.
            Assert.Equal("Saved", CType(OpenNode(form, cat), CategoryPanel).txtDescription.Text)
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub ProductCategories_AddRemoveAllDragDeleteKey_LinkedOnBothSides()
        Dim form As ShopForm = OpenShopForm(NewShop("Link Shop"))
        Try
            Dim teas As String = NewCategory("Teas")
            NewCategory("Cups")
            Dim pots As String = NewCategory("Pots")
            Dim prod As String = NewProduct("Green", teas)
            Reload(form)
            Dim p As ProductPanel = OpenNode(form, prod)
            p.ProductCategories.PerformClick()
            Dim src As ListView = p.list_categories_source, dst As ListView = p.list_categories_destination
            ' Every source row is selected, so one Add moves them all and the destination ends
            ' with three rows.
            For Each i As ListViewItem In src.Items
                i.Selected = True
            Next
            p.buttonCategoryAdd.PerformClick()
            Assert.Equal(3, dst.Items.Count)
            p.buttonCategoryRemoveAll.PerformClick()
            Assert.Equal(0, dst.Items.Count)
            ' A press on the source list (beside its rows), then the drop on the other list.
            src.SelectedItems.Clear()
            Row(src, "Pots").Selected = True
            ' Y = Height - 5 puts the press below the rows, so the selection made above is kept
            ' for the drag.
            Raise(src, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, src.Height - 5, 0))
            ' The drag data is the source's selected items offered as Move. DragEnter has to
            ' answer Move for the drop to be taken.
            Dim drag As New DragEventArgs(New DataObject(src.SelectedItems), 0, 0, 0, DragDropEffects.Move, DragDropEffects.None)
            Raise(dst, "OnDragEnter", drag)
            Assert.Equal(DragDropEffects.Move, drag.Effect)
            Raise(dst, "OnDragDrop", drag)
            Row(src, "Cups").Selected = True
            p.buttonCategoryAdd.PerformClick()
            ' Rows are listed in the order they arrived: the dropped Pots first, then the added
            ' Cups.
            Assert.Equal("Pots|Cups", String.Join("|", dst.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)))
            dst.SelectedItems.Clear()
            Row(dst, "Cups").Selected = True
            ' The Delete key on the destination list removes its selected rows.
            Raise(dst, "OnKeyUp", New KeyEventArgs(Windows.Forms.Keys.Delete))
            Assert.Equal("Pots", String.Join("|", dst.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)))
            p.ButtonSave.PerformClick()
            Dim id As String = Path.GetFileNameWithoutExtension(prod.Replace("\", "/"))
            ' Only Pots stays linked. Teas, the category the product was made in, no longer lists
            ' it, so removal is written on both sides.
            Assert.Equal(Path.GetFileNameWithoutExtension(pots.Replace("\", "/")), Xml(prod, "/product/categories/category/@id"))
            Assert.NotNull(Xml(pots, "/category/products/product[@id='" & id & "']/@id"))
            Assert.Null(Xml(teas, "/category/products/product[@id='" & id & "']/@id"))
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub OptionSlots_ShopListIsReadOnly_CustomListTakesItems()
        Dim form As ShopForm = OpenShopForm(NewShop("Option Shop"))
        Try
            Dim prod As String = NewProduct("Green", NewCategory("Teas"))
            Reload(form)
            ' The option list is added to the shop with two items, each a name with its price
            ' adjustment text.
            GoApplication.ShopData.SetOptionListAdd("Grade")
            Dim sizes As New PelradexLibrary.Collections.KeyedList
            sizes.Add("Small", "0")
            sizes.Add("Large", "1.50")
            GoApplication.ShopData.SetOptionListItemAdd("Grade", sizes)
            Dim p As ProductPanel = OpenNode(form, prod)
            p.ProductOptions.PerformClick()
            p.combo_option_selection.SelectedItem = "Grade"
            Assert.Equal("Small|Large", String.Join("|", p.list_option_items.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)))
            ' The items of a shop-wide list can't be added to from the product panel.
            Assert.False(p.buttonOptionItemAdd.Enabled)
            p.label_option2.Checked = True
            ' Choosing <Custom> asks a question, and Yes turns the slot into the product's own
            ' list.
            Answer(DialogResult.Yes, Sub() p.combo_option_selection.SelectedItem = "<Custom>")
            p.text_option_name.Text = "Colour"
            ' The item dialog's name box, Myname, takes "Red"; OK adds it to the custom list.
            Answer(DialogResult.OK, Sub() p.buttonOptionItemAdd.PerformClick(), Sub(f) f.Controls.Find("Myname", True)(0).Text = "Red")
            p.ButtonSave.PerformClick()
            Assert.Equal("Grade", Xml(prod, "/product/option_set1/@name"))
            ' custom is "0" for a slot that uses a shop list and "1" for a product's own list.
            Assert.Equal("0", Xml(prod, "/product/option_set1/@custom"))
            Assert.Equal("1", Xml(prod, "/product/option_set2/@custom"))
            Assert.Equal("Red", Xml(prod, "/product/option_set2/option/@name"))
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub ImageRemove_ClearsPictureAndAltText()
        Dim form As ShopForm = OpenShopForm(NewShop("Image Shop"))
        Try
            Dim prod As String = NewProduct("Green", NewCategory("Teas"))
            Reload(form)
            Dim p As ProductPanel = OpenNode(form, prod)
            p.ProductImage.PerformClick()
            Pick(Picture(), Sub() p.buttonImageBrowse.PerformClick())
            p.ButtonSave.PerformClick()
            ' EndsWith is used because the stored path is a full one.
            Assert.EndsWith("tea.png", Xml(prod, "/product/image/@file"))
            p.buttonImageRemove.PerformClick()
            Assert.Null(p.viewimage.Image)
            Assert.True(p.labelnoimage.Visible)
            p.ButtonSave.PerformClick()
            ' Remove writes both attributes as empty strings rather than dropping them, since Xml
            ' returns "" here and not Nothing.
            Assert.Equal("", Xml(prod, "/product/image/@file"))
            Assert.Equal("", Xml(prod, "/product/image/@alt"))
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub HtmlAreas_TypedOrImported_DesignerReturnsItsHtmlOnOkOnly()
        Dim form As ShopForm = OpenShopForm(NewShop("Html Shop"))
        Try
            Dim cat As String = NewCategory("Teas")
            NewCategory("Teas") ' two nodes of one name: the designer's link list holds the name once
            Reload(form)
            Dim p As CategoryPanel = OpenNode(form, cat)
            p.CategoryHotSpot1.PerformClick()
            Dim page As String = Path.GetDirectoryName(GoApplication.ShopData.GetFileName(True)) & "/page.htm"
            File.WriteAllText(page, "<p>Imported</p>")
            ' Import reads the file's HTML into the area, which counts as an edit.
            Pick(page, Sub() p.WebControl1.ButtonImportItem.PerformClick())
            Assert.Equal("<p>Imported</p>", p.WebControl1.GetHtml())
            Assert.Equal("Editing...", p.LabelStatus.Text)
            ' Cancel in the designer leaves the imported HTML in place.
            Design("<p>Dropped</p>", DialogResult.Cancel, Sub() p.WebControl1.ButtonHTML.PerformClick())
            Assert.Equal("<p>Imported</p>", p.WebControl1.GetHtml())
            Design("<p>Designed</p>", DialogResult.OK, Sub() p.WebControl1.ButtonHTML.PerformClick())
            p.ButtonSave.PerformClick()
            Assert.Equal("<p>Designed</p>", Xml(cat, "/category/hot_spot/hotspot1"))
            ' Typed into the box: Save takes the text from it.
            p.CategoryHotSpot2.PerformClick()
            ' The box is focused before its text is set, as happens when typing; the status check
            ' shows the panel noticed the change.
            p.WebControl2.HTMLTextBox.Focus()
            p.WebControl2.HTMLTextBox.Text = "<p>Typed</p>"
            Assert.Equal("Editing...", p.LabelStatus.Text)
            p.ButtonSave.PerformClick()
            Assert.Equal("<p>Typed</p>", Xml(cat, "/category/hot_spot/hotspot2"))
        Finally
            CloseShop()
        End Try
    End Sub

End Class
