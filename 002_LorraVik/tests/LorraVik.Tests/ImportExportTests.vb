Imports LorraVik
Imports LorraVik.Classes

<Collection("ShopForm")>
Public Class ImportExportTests

    ''' <summary>Runs the action; each modal window it opens, in turn, gets the next step (which closes it).</summary>
    Private Sub Modals(ByVal action As Action, ByVal ParamArray steps() As Action(Of Form))
        Dim seen As New Dictionary(Of Form, Integer)
        For Each f As Form In Application.OpenForms
            seen(f) = 0
        Next
        Dim n As Integer = 0
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not f.Modal Then Continue For
                                       If Not seen.ContainsKey(f) Then
                                           seen(f) = 0
                                           n += 1
                                           If n <= steps.Length Then steps(n - 1)(f) Else f.DialogResult = DialogResult.Cancel
                                       Else
                                           ' A step that left its window open fails the test instead of hanging it.
                                           seen(f) += 1
                                           If seen(f) = 100 Then f.DialogResult = DialogResult.Cancel
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.Equal(steps.Length, n)
    End Sub

    ''' <summary>Ribbon Import / Export: the chooser with the given radio button, then the wizard on the file.</summary>
    Private Sub Wizard(ByVal form As ShopForm, ByVal radio As String, ByVal file As String, Optional ByVal fields As Action(Of ImportWizard) = Nothing)
        Modals(Sub() form.ButtonOptions.PerformClick(),
               Sub(f)
                   CType(f.Controls.Find(radio, True)(0), RadioButton).Checked = True
                   CType(f, ImportExport).ButtonOK.PerformClick()
               End Sub,
               Sub(f)
                   Dim w As ImportWizard = CType(f, ImportWizard)
                   Do Until w.Wizard1.SelectedPage Is w.WizardPage4
                       If fields IsNot Nothing Then fields(w)
                       w.Wizard1.PerformNext()
                   Loop
                   w.Text_Filename.Text = file
                   w.Wizard1.PerformFinish()
               End Sub)
    End Sub

    ''' <summary>
    ''' CloseShopForm, with the items the window kept open let go first and the closed window no
    ''' longer the main one (the next RepopulateShopTree would start its timer).
    ''' </summary>
    Private Sub CloseForm()
        GoProducts.DestroyAll()
        GoCategories.DestroyAll()
        CloseShopForm()
        GoApplication.Shopform = Nothing
    End Sub

    <Fact>
    Public Sub ExportThenImportGivesBackTheSameItemsAndNewOnes()
        Dim shop As String = NewShop("Tea Export")
        Dim form As ShopForm = OpenShopForm(shop)
        Try
            Dim sd As ShopData = GoApplication.ShopData
            Dim dat As String = sd.GetFilePath
            Dim teasKey As String = sd.GetNextCategoryKey
            Dim teas As String = dat & teasKey & ".xml", green As String = dat & sd.GetNextCategoryKey & ".xml"
            Dim sencha As String = dat & sd.GetNextProductKey & ".xml"
            CategoryData.Create(shop, teas, "Teas")
            CategoryData.Create(teas, green, "Green")
            ProductData.Create(sencha, "Sencha", green)
            ProductData.Create(dat & sd.GetNextProductKey & ".xml", "Assam", teas)
            Dim p As ProductData = GoProducts.GetProduct(sencha)
            p.SetPrice(12.5D)
            p.SetDescription("Steamed," & vbCrLf & "grassy")
            p.UserString3 = "k3"
            p.Save()
            form.LoadShop(shop)
            WaitFor(Function() Not form.timerPopulateShopItems.Enabled)

            Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            Dim products As String = Path.Combine(folder, "products.csv"), categories As String = Path.Combine(folder, "categories.csv")
            Wizard(form, "RadExportProduct", products)
            Wizard(form, "RadExportCategories", categories)
            Dim before As String = File.ReadAllText(products), beforeCats As String = File.ReadAllText(categories)
            Assert.Contains("""Sencha"",""caaa002;"",""12.5"",""1"",""""", before)
            Assert.Contains("""Steamed," & vbCrLf & "grassy""", before)
            Assert.Contains("""k3"","""",", before)
            Assert.EndsWith("""False""" & vbLf, before)
            Assert.StartsWith("""CAAA002"",""CAAA001"",""Green"",", beforeCats)

            ' Change the items, then import both files back, with a new category and a new product
            ' (keys as the export writes them).
            p = GoProducts.GetProduct(sencha)
            p.SetPrice(1D)
            p.SetName("Changed")
            p.UserString3 = ""
            p.Save()
            GoCategories.GetCategory(green).SetDescription("changed")
            GoCategories.GetCategory(green).Save()
            File.AppendAllText(categories, """"",""CAAA001"",""Oolong""" & String.Concat(Enumerable.Repeat(",""""", 38)) & vbLf &
                                           """"",""SHAA001"",""Herbs""" & String.Concat(Enumerable.Repeat(",""""", 38)) & vbLf)
            File.AppendAllText(products, """"",""Darjeeling"",""CAAA001""" & String.Concat(Enumerable.Repeat(",""""", 55)) & vbLf)
            Wizard(form, "RadImportCategories", categories)
            Wizard(form, "RadImportProduct", products)
            WaitFor(Function() Not form.timerPopulateShopItems.Enabled)
            Assert.Equal("Green|Oolong|Assam|Darjeeling", String.Join("|", GoApplication.FindNode("Teas").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
            Assert.Equal("Teas|Herbs", String.Join("|", GoApplication.FindNode("Shop Items").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))

            Wizard(form, "RadExportProduct", products)
            Wizard(form, "RadExportCategories", categories)
            Dim after As String = File.ReadAllText(products)
            Assert.StartsWith(before, after)
            Assert.StartsWith("""PRAA003"",""Darjeeling"",""caaa001;"",""0"",""1"",", after.Substring(before.Length))
            ' A user number read back from its file is 0.00, the same value.
            Assert.Subset(New HashSet(Of String)(File.ReadAllText(categories).Replace("""0.00""", """0""").Split(ChrW(10))), New HashSet(Of String)(beforeCats.Split(ChrW(10))))
        Finally
            CloseForm()
        End Try
    End Sub

End Class
