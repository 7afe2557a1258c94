Imports LorraVik
Imports LorraVik.Classes

''' <summary>
''' Jobs J9-J11: the category, product and info page editors, opened from the tree into their tabs,
''' and the rules they rest on.
''' </summary>
<Collection("ShopForm")>
Public Class EditorTests

    ' An earlier test's main window stays in GoApplication.Shopform until a tree fill, and LoadShop
    ' would start that disposed window's timer. Each test starts and ends without it, and without
    ' editors left in the Go* modules (the program has one window for its whole run).
    Private Shared Function OpenShop(ByVal name As String) As ShopForm
        GoApplication.Shopform = Nothing
        Return OpenShopForm(NewShop(name))
    End Function

    Private Shared Sub CloseShop()
        GoProducts.DestroyAll()
        GoCategories.DestroyAll()
        GoInfo.DestroyAll()
        CloseShopForm()
        GoApplication.Shopform = Nothing
    End Sub

    Private Shared Function NewCategory(ByVal name As String) As String
        Dim file As String = GoApplication.ShopData.GetFilePath & GoApplication.ShopData.GetNextCategoryKey & ".xml"
        CategoryData.Create(GoApplication.ShopData.GetFileName(True), file, name)
        Return file
    End Function

    Private Shared Function NewProduct(ByVal name As String, ByVal category As String) As String
        Dim file As String = GoApplication.ShopData.GetFilePath & GoApplication.ShopData.GetNextProductKey & ".xml"
        ProductData.Create(file, name, category)
        Return file
    End Function

    ''' <summary>Loads the shop again, so the tree shows the items made since.</summary>
    Private Shared Sub Reload(ByVal form As ShopForm)
        form.LoadShop(GoApplication.ShopData.GetFileName(True))
        WaitFor(Function() Not form.timerPopulateShopItems.Enabled)
    End Sub

    ''' <summary>Double-clicks the item's node in the tree; returns the control of the tab it opened.</summary>
    Private Shared Function OpenNode(ByVal form As ShopForm, ByVal file As String) As Object
        form.treeViewMain.SelectedNode = form.GetTreeNodeByXML(file)
        Raise(form.treeViewMain, "OnDoubleClick", EventArgs.Empty)
        Return Tabs(form).SelectedDockContainerItem.Control
    End Function

    Private Shared Function Tabs(ByVal form As ShopForm) As DevComponents.DotNetBar.Bar
        Return form.DotNetBarManager1.Bars("Bar2")
    End Function

    ''' <summary>Raises a control's event as Windows does, through its protected On... method.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal onMethod As String, ByVal e As EventArgs)
        c.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Private Shared Function Xml(ByVal file As String, ByVal xpath As String) As String
        Dim doc As New XmlDocument
        doc.Load(file)
        Dim node As XmlNode = doc.SelectSingleNode(xpath)
        Return If(node Is Nothing, Nothing, node.InnerText)
    End Function

    ''' <summary>The file dialog the action opens: the file name typed, then Open.</summary>
    Private Shared Sub Pick(ByVal file As String, ByVal action As Action)
        Answer(DialogResult.OK, action, Sub(f)
                                            WaitFor(Function() f.Visible)
                                            f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                                            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                        End Sub)
    End Sub

    ''' <summary>The visual designer the action opens: the HTML typed, then OK (or Cancel).</summary>
    Private Shared Sub Design(ByVal html As String, ByVal result As DialogResult, ByVal action As Action)
        Answer(result, action, Sub(f)
                                   Dim d As WebDesign = CType(f, WebDesign)
                                   d.SF4WebClass1.InnerHtml = html
                                   If result = DialogResult.OK Then d.ButtonOK.PerformClick() Else d.ButtonCancel.PerformClick()
                               End Sub)
    End Sub

    ''' <summary>A small picture in the shop's folder, where the image dialog then opens.</summary>
    Private Shared Function Picture() As String
        Dim file As String = Path.GetDirectoryName(GoApplication.ShopData.GetFileName(True)) & "/tea.png"
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
        GlobalSettingsData.SetLastImagePath(Path.GetDirectoryName(file))
        Return file
    End Function

    ''' <summary>
    ''' Publish buttons reach the publisher (whose own tests are elsewhere): its log begins. Any
    ''' message the publisher shows is closed; the page opens through MONO_HELP_VIEWER.
    ''' </summary>
    Private Shared Sub AssertPublishes(ByVal form As ShopForm, ByVal button As DevComponents.DotNetBar.ButtonItem)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "true")
        form.list_log.Items.Clear()
        Dim closer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(w) w.Modal).ToList()
                                        f.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        closer.Start()
        button.PerformClick()
        closer.Dispose()
        Assert.Contains(form.list_log.Items.Cast(Of ListViewItem), Function(i) i.Text.EndsWith("Creating Publish Object"))
    End Sub

    <Fact>
    Public Sub J9_CategoryOpensFromTheTreeEditsSavesPublishes()
        Dim form As ShopForm = OpenShop("Cat Shop")
        Try
            Dim cat As String = NewCategory("Teas")
            Reload(form)
            Dim p As CategoryPanel = OpenNode(form, cat)
            Assert.Equal("Teas", Tabs(form).SelectedDockContainerItem.Text)
            p.txtDescription.Text = "Fine teas"
            p.text_metatitle.Text = "Tea title"
            p.CategoryMain.PerformClick()
            p.LabelAltINCFile.Checked = True
            Assert.True(p.textboxAltinc.Enabled)
            p.textboxAltinc.Text = "noprodcat.inc"
            Dim file As String = Picture()
            p.CategoryImage.PerformClick()
            Pick(file, Sub() p.buttonImageBrowse.PerformClick())
            Assert.NotNull(p.viewimage.Image)
            Assert.Equal("tea.png", p.text_image_alt.Text)
            Assert.Equal("Editing...", p.LabelStatus.Text)
            p.ButtonSave.PerformClick()
            Assert.Equal("View...", p.LabelStatus.Text)
            Dim saved As New CategoryData(cat)
            Assert.Equal("Fine teas", saved.GetDescription())
            Assert.Equal(file, saved.Image)
            Assert.Equal("noprodcat.inc", Xml(cat, "/category/@altinc"))
            Assert.Equal("Tea title", Xml(cat, "/category/meta/title"))
            AssertPublishes(form, p.ButtonPublish)
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub J10_ProductOpensFromTheTreeEditsSavesCloses()
        Dim form As ShopForm = OpenShop("Prod Shop")
        Try
            Dim teas As String = NewCategory("Teas")
            Dim cups As String = NewCategory("Cups")
            Dim prod As String = NewProduct("Green", teas)
            Reload(form)
            Dim p As ProductPanel = OpenNode(form, prod)
            Assert.Equal("Green", Tabs(form).SelectedDockContainerItem.Text)
            p.textName.Text = "Green Tea"
            p.up_down_price.Value = 4.5D
            p.ProductCategories.PerformClick()
            Assert.Equal("Teas", p.list_categories_destination.Items(0).Text)
            p.list_categories_source.Items(0).Selected = True
            p.buttonCategoryAdd.PerformClick()
            p.ButtonSave.PerformClick()
            Assert.Equal("View...", p.LabelStatus.Text)
            Assert.Equal("Green Tea", Xml(prod, "/product/@name"))
            Assert.Equal(4.5D, CDec(Val(Xml(prod, "/product/price"))))
            Dim id As String = Path.GetFileNameWithoutExtension(prod.Replace("\", "/"))
            Assert.NotNull(Xml(cups, "/category/products/product[@id='" & id & "']/@id"))
            Assert.NotNull(Xml(prod, "/product/categories/category[@id='" & Path.GetFileNameWithoutExtension(cups.Replace("\", "/")) & "']/@id"))
            AssertPublishes(form, p.ButtonRePublish)
            p.ButtonItem2.PerformClick()
            Assert.DoesNotContain(Tabs(form).Items.Cast(Of Object), Function(i) i.Text = "Green Tea")
        Finally
            CloseShop()
        End Try
    End Sub

    <Fact>
    Public Sub J11_LayoutAndInfoPagesOpenThroughTheDesignerAndSave()
        Dim form As ShopForm = OpenShop("Info Shop")
        Try
            Dim dat As String = GoApplication.ShopData.GetFilePath
            Dim p As InfoPanel = Nothing
            ' Opening a page shows the visual designer; its OK gives the page its HTML.
            Design("<div>Top</div>", DialogResult.OK, Sub() p = OpenNode(form, dat & "header.info"))
            Assert.Equal("Editing...", p.lblStatus.Text)
            p.ButtonSave.PerformClick()
            Assert.Equal("<div>Top</div>", File.ReadAllText(dat & "header.info").Trim())
            ' A missing left page is made from its template.
            Design("<p>Left</p>", DialogResult.OK, Sub() p = OpenNode(form, dat & "left.info"))
            p.ButtonSave.PerformClick()
            Assert.Equal("<p>Left</p>", File.ReadAllText(dat & "left.info").Trim())
            Design("<p>About</p>", DialogResult.OK, Sub() p = OpenNode(form, dat & "about.info"))
            p.text_metatitle.Text = "About us"
            p.ButtonSave.PerformClick()
            Assert.Equal("About us", Xml(GoApplication.ShopData.GetFileName(True), "/shop/infopages/page[@id='about']/@metatitle"))
            p.ButtonCancel.PerformClick()
            Assert.DoesNotContain(Tabs(form).Items.Cast(Of Object), Function(i) i.Text = "about.info")
        Finally
            CloseShop()
        End Try
    End Sub

End Class
