' Runs the shop form's CSV import and export wizard and the shop selector's create-from-file paths
' end to end, checking the files written and the tree rebuilt. Wizard and CreateFromCsv go through
' a chain of modal forms via Modals, with one callback per form that fills it and presses its
' button. The shop tree is filled on a timer, so each result is read only after waiting for that
' timer to stop. The last test checks the CSV reader directly, on rows shaped as the export writes
' them.
Imports LorraVik
Imports LorraVik.Classes

''' <summary>
''' Sharing a collection with the editor tests makes xUnit run these one at a time, never alongside
''' other tests on the same form.
''' </summary>
<Collection("ShopForm")>
Public Class ImportExportTests

    ''' <summary>Ribbon Import / Export: the chooser with the given radio button, then the wizard on the file.</summary>
    Private Sub Wizard(ByVal form As ShopForm, ByVal radio As String, ByVal file As String, Optional ByVal fields As Action(Of ImportWizard) = Nothing)
        ' The callbacks answer the modal forms in the order they open: first the chooser, then the
        ' wizard.
        Modals(Sub() form.ButtonOptions.PerformClick(),
               Sub(f)
                   ' The radio button is found by name at any depth of the chooser; it selects
                   ' export or import of products or categories.
                   CType(f.Controls.Find(radio, True)(0), RadioButton).Checked = True
                   CType(f, ImportExport).ButtonOK.PerformClick()
               End Sub,
               Sub(f)
                   Dim w As ImportWizard = CType(f, ImportWizard)
                   ' Next is pressed until the file page. fields runs on every page on the way,
                   ' and if it steps back the loop just carries on until WizardPage4.
                   Do Until w.Wizard1.SelectedPage Is w.WizardPage4
                       If fields IsNot Nothing Then fields(w)
                       w.Wizard1.PerformNext()
                   Loop
                   ' The file name goes on the last page, and Finish runs the export or import.
                   w.Text_Filename.Text = file
                   w.Wizard1.PerformFinish()
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportThenImportGivesBackTheSameItemsAndNewOnes()
        Dim shop As String = NewShop("Tea Export")
        Dim form As ShopForm = OpenShopForm(shop)
        Try
            Dim sd As ShopData = GoApplication.ShopData
            Dim dat As String = sd.GetFilePath
            Dim teasKey As String = sd.GetNextCategoryKey
            ' Both keys are taken before either file exists, which works because each call hands
            ' out the next key.
            Dim teas As String = dat & teasKey & ".xml", green As String = dat & sd.GetNextCategoryKey & ".xml"
            Dim sencha As String = dat & sd.GetNextProductKey & ".xml"
            ' Teas sits under the shop, Green under Teas, Sencha in Green and Assam in Teas.
            CategoryData.Create(shop, teas, "Teas")
            CategoryData.Create(teas, green, "Green")
            ProductData.Create(sencha, "Sencha", green)
            ProductData.Create(dat & sd.GetNextProductKey & ".xml", "Assam", teas)
            Dim p As ProductData = GoProducts.GetProduct(sencha)
            p.SetPrice(12.5D)
            p.SetDescription("Steamed," & vbCrLf & "grassy")
            p.UserString3 = "k3"
            p.SetShippingPriceAdjustment(1.5D)
            p.SetShippingPerWeight("2")
            p.Save()
            ' The shop is loaded again so that the items written to disk appear in the tree.
            form.LoadShop(shop)
            WaitFor(Function() Not form.timerPopulateShopItems.Enabled)

            ' A fresh temp folder keeps files from earlier runs out of the comparison.
            Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            Dim products As String = Path.Combine(folder, "products.csv"), categories As String = Path.Combine(folder, "categories.csv")
            Wizard(form, "RadExportProduct", products)
            Wizard(form, "RadExportCategories", categories)
            Dim before As String = File.ReadAllText(products), beforeCats As String = File.ReadAllText(categories)
            ' Sencha's category cell is its lower-case key with a trailing semicolon, followed by
            ' price 12.5 and default quantity 1.
            Assert.Contains("""Sencha"",""caaa002;"",""12.5"",""1"",""""", before)
            ' A description with a line break stays inside one quoted cell.
            Assert.Contains("""Steamed," & vbCrLf & "grassy""", before)
            Assert.Contains("""k3"","""",", before)
            ' Each row ends with a line feed alone, not CR LF.
            Assert.EndsWith("""False""" & vbLf, before)
            ' Green's row comes first, with its own key (the second one handed out), then its
            ' parent Teas's key.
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
            ' An empty first cell makes a new item, and the second cell is the parent key. 3 cells
            ' plus 38 empty ones give a category row 41 cells; the product row below has 3 plus
            ' 55, that is 58.
            File.AppendAllText(categories, """"",""CAAA001"",""Oolong""" & String.Concat(Enumerable.Repeat(",""""", 38)) & vbLf &
                                           """"",""SHAA001"",""Herbs""" & String.Concat(Enumerable.Repeat(",""""", 38)) & vbLf)
            File.AppendAllText(products, """"",""Darjeeling"",""caaa001;""" & String.Concat(Enumerable.Repeat(",""""", 55)) & vbLf)
            Wizard(form, "RadImportCategories", categories)
            Wizard(form, "RadImportProduct", products)
            WaitFor(Function() Not form.timerPopulateShopItems.Enabled)
            ' The new items are added after the ones already under Teas.
            Assert.Equal("Green|Oolong|Assam|Darjeeling", String.Join("|", GoApplication.FindNode("Teas").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
            ' Herbs, with SHAA001 in its parent cell, lands at the top level beside Teas.
            Assert.Equal("Teas|Herbs", String.Join("|", GoApplication.FindNode("Shop Items").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))

            Wizard(form, "RadExportProduct", products)
            Wizard(form, "RadExportCategories", categories)
            Dim after As String = File.ReadAllText(products)
            ' The old rows come back unchanged: importing the first file restored Sencha's price,
            ' name and user string.
            Assert.StartsWith(before, after)
            ' Darjeeling gets the third product key, with price 0 and quantity 1.
            Assert.StartsWith("""PRAA003"",""Darjeeling"",""caaa001;"",""0"",""1"",", after.Substring(before.Length))
            ' A user number read back from its file is 0.00, the same value.
            Assert.Subset(New HashSet(Of String)(File.ReadAllText(categories).Replace("""0.00""", """0""").Split(ChrW(10))), New HashSet(Of String)(beforeCats.Split(ChrW(10))))

            ' Chosen fields and order: Price unchecked, back to the fields and on again, then Weight moved up.
            Dim onOrderPage As Integer = 0
            Dim chosen As Action(Of ImportWizard) =
                   Sub(w)
                       If w.Wizard1.SelectedPage Is w.WizardPage2 Then
                           For Each item As ListViewItem In w.ListViewItemToImport.Items
                               ' Only these five fields are ticked on the field page.
                               item.Checked = {"ID", "Name", "CategoryID", "Price Adjustment", "Weight"}.Contains(item.Text)
                           Next
                       ElseIf w.Wizard1.SelectedPage Is w.WizardPage3 Then
                           onOrderPage += 1
                           ' The first visit to the order page steps back, so the field page is
                           ' passed twice and the choice has to survive that.
                           If onOrderPage = 1 Then w.Wizard1.PerformBack() : Return
                           ' Items(4) is Weight, the fifth ticked field. Moving it up gives ID,
                           ' Name, CategoryID, Weight, Price Adjustment, so the row reads "2" then
                           ' "1.5".
                           w.list_option_items.Items(4).Selected = True
                           w.OptionUp.PerformClick()
                       End If
                   End Sub
            Wizard(form, "RadExportProduct", products, chosen)
            ' The line feed right after "1.5" shows the row holds just those five cells.
            Assert.StartsWith("""PRAA001"",""Sencha"",""caaa002;"",""2"",""1.5""" & vbLf, File.ReadAllText(products))
            ' The same choice on import reads each column back into its field.
            p = GoProducts.GetProduct(sencha)
            p.SetShippingPriceAdjustment(0D)
            p.SetShippingPerWeight("0")
            p.Save()
            Wizard(form, "RadImportProduct", products, chosen)
            p = GoProducts.GetProduct(sencha)
            ' Weight and adjustment come back from the file. Price 12.5 and quantity 1, which were
            ' not in it, keep their values.
            Assert.Equal("2|1.5|12.5|1", p.GetShippingPerWeight() & "|" & p.GetShippingPriceAdjustment() & "|" & p.GetPrice() & "|" & p.GetDefaultQauntity())
        Finally
            CloseShopForm()
        End Try
    End Sub

    ''' <summary>Ribbon Open, then in the shop selector "New from CSV" on the file (the selector opens the new shop).</summary>
    Private Sub CreateFromCsv(ByVal form As ShopForm, ByVal csv As String, ByVal ParamArray more() As Action(Of Form))
        Modals(Sub() form.ButtonOpen.PerformClick(),
               New Action(Of Form)() {Sub(f)
                    Dim selector As ShopSelector = CType(f, ShopSelector)
                    selector.OFD.FileName = csv
                    f.BeginInvoke(New Action(AddressOf selector.ButtonNewFromCSV.PerformClick))
                End Sub,
                AddressOf OpenFile}.Concat(more).ToArray())
    End Sub

    ''' <summary>The file dialog's Open button, on the file name set beforehand.</summary>
    Private Sub OpenFile(ByVal dialog As Form)
        ' The Open button is looked up by its text among the dialog's direct controls; it opens
        ' the FileName set on OFD beforehand.
        CType(dialog.Controls.Cast(Of Control).First(Function(c) TypeOf c Is Button AndAlso c.Text = "Open"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub CreateShopFromCsvThroughTheOdbcTextDriver()
        Dim name As String = "Csv Teas " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim csv As String = Path.Combine(Path.GetTempPath(), name & ".csv")
        ' Id 0 is the shop row, and PID points at the parent's Id. Sencha appears twice, under
        ' Green and under Gifts. Code page 28591 (ISO-8859-1) writes é as the single byte E9 that
        ' the check further down looks for.
        File.WriteAllText(csv, "Name,Id,PID,SDesc,DDesc,MTit,MDesc,MKey,Price,DefQty,Image,Opt1,Opt2" & vbCrLf &
                          name & ",0,,,""Fine teas, hot"",Tea title,Tea méta,tea;green;,,,,," & vbCrLf &
                          "Green,1,0,,""Steamed" & vbLf & "or roasted"",,,,,,,," & vbCrLf &
                          "Gifts,2,0,,,,,,,,,," & vbCrLf &
                          "Sencha,10,1,,,,,,12.50,2,,""Size,Small,0,Large,2.50""," & vbCrLf &
                          "Matcha,12,1,,,,,,n/a,,,," & vbCrLf &
                          "Sencha,11,2,,,,,,12.50,1,,," & vbCrLf, Text.Encoding.GetEncoding(28591))
        Dim form As ShopForm = OpenShopForm(NewShop("Open Shop"))
        Try
            ' Matcha's Price "n/a" and empty DefQty are each reported (two notices), and the import goes on.
            CreateFromCsv(form, csv, Sub(f) f.DialogResult = DialogResult.OK, Sub(f) f.DialogResult = DialogResult.OK)
            ' The test waits until the new shop is the current one and its tree is filled.
            WaitFor(Function() GoApplication.ShopData.GetName = name AndAlso Not form.timerPopulateShopItems.Enabled)
            Dim dat As String = GoApplication.ShopData.GetFilePath
            Assert.Equal("Sencha|Matcha", String.Join("|", GoApplication.FindNode("Green").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
            Dim shop As String = File.ReadAllText(GoApplication.ShopData.GetFileName(True))
            ' The keyword cell "tea;green;" is saved comma separated, without the trailing
            ' separator.
            Assert.Contains("<keywords>tea,green</keywords>", shop)
            Assert.Contains(CByte(&HE9), File.ReadAllBytes(csv)) ' the file was written in ANSI and stays so
            Assert.Contains("<main_description>Fine teas, hot</main_description>", shop)
            ' The new shop's file is recorded in config/persist.xml.
            Assert.Contains(GoApplication.ShopData.GetFileName(True), File.ReadAllText(Path.Combine(StartupFolder, "config", "persist.xml")))
            ' Both top categories start with Sencha, and the product file below lists both caaa001
            ' and caaa002.
            Assert.Equal("Green:Sencha|Gifts:Sencha", String.Join("|", GoApplication.FindNode("Shop Items").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & ":" & n.Nodes(0).Text)))
            Assert.Equal("Steamed" & vbLf & "or roasted", GoCategories.GetCategory(dat & "caaa001.xml").GetDescription())
            Dim product As String = File.ReadAllText(dat & "praa001.xml")
            ' 12.50 is stored as 12.5, with an empty tax name and tax 0.
            Assert.Contains("<price taxname="""" tax=""0"">12.5</price>", product)
            Assert.Contains("<category id=""caaa001"" />" & vbLf & "    <category id=""caaa002"" />", product.Replace(vbCrLf, vbLf))
            ' The option cell is the list name followed by pairs of option name and price.
            Assert.Contains("custom=""1"">" & vbLf & "    <option name=""Small"" price=""0"" />" & vbLf & "    <option name=""Large"" price=""2.50"" />", product.Replace(vbCrLf, vbLf))
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub OptionCellsTakeSemicolonsAndARepeatedListNameIsDroppedWithANotice()
        Dim name As String = "Csv Options " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim csv As String = Path.Combine(Path.GetTempPath(), name & ".csv")
        ' Mug uses semicolons in Opt1 and repeats Colour in Opt2. Cup's Opt2 has an odd count,
        ' leaving Small without a price. Pot's cell is a name alone.
        File.WriteAllText(csv, "Name,Id,PID,SDesc,DDesc,MTit,MDesc,MKey,Price,DefQty,Image,Opt1,Opt2" & vbCrLf &
                          name & ",0,,,,,,,,,,," & vbCrLf & "Mugs,1,0,,,,,,,,,," & vbCrLf &
                          "Mug,10,1,,,,,,4,1,,Colour;Red;0;Blue;1.5;,""Colour,Green,0""" & vbCrLf &
                          "Cup,11,1,,,,,,3,1,,""Colour,Red,0"",Size;Big;0.5;Small" & vbCrLf & "Pot,12,1,,,,,,2,1,,Size," & vbCrLf)
        Dim form As ShopForm = OpenShopForm(NewShop("Open Shop"))
        Dim notice As String = ""
        Try
            CreateFromCsv(form, csv, Sub(f)
                                         ' The single notice form is read by its label and closed
                                         ' with its OK button.
                                         notice = f.Controls.Find("label_message1", True)(0).Text
                                         CType(f.Controls.Find("buttonOK", True)(0), Button).PerformClick()
                                     End Sub)
            WaitFor(Function() GoApplication.ShopData.GetName = name AndAlso Not form.timerPopulateShopItems.Enabled)
            Assert.Equal("Repeated option name for product 'Mug'. The second one has been discarded", notice)
            Dim mug As String = File.ReadAllText(GoApplication.ShopData.GetFilePath & "praa001.xml").Replace(vbCrLf, vbLf)
            Dim cup As String = File.ReadAllText(GoApplication.ShopData.GetFilePath & "praa002.xml").Replace(vbCrLf, vbLf)
            ' The repeated Colour list is dropped, leaving option_set2 empty with custom 0.
            Assert.Contains("name=""Colour"" exclude=""0"" custom=""1"">" & vbLf & "    <option name=""Red"" price=""0"" />" & vbLf & "    <option name=""Blue"" price=""1.5"" />" & vbLf & "  </option_set1>" & vbLf & "  <option_set2 name="""" exclude=""0"" custom=""0"" />", mug)
            ' An option with no price cell gets an empty price.
            Assert.Contains("<option_set2 name=""Size"" exclude=""0"" custom=""1"">" & vbLf & "    <option name=""Big"" price=""0.5"" />" & vbLf & "    <option name=""Small"" price="""" />", cup)
            ' A cell with a name alone is a list with no options.
            Assert.Contains("<option_set1 name=""Size"" exclude=""0"" custom=""1"" />", File.ReadAllText(GoApplication.ShopData.GetFilePath & "praa003.xml"))
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub CreateDropShopFromASpreadsheet()
        ' The .xls is written with python3-xlwt: column 13 holds real TRUE/FALSE cells.
        Dim py As String = Path.GetTempFileName(), xls As String = Path.ChangeExtension(py, ".xls")
        File.WriteAllText(py, "import sys, xlwt" & vbLf & "b = xlwt.Workbook(); s = b.add_sheet('Sheet1')" & vbLf &
                          "rows = [['Name', 'Code', 'Short', 'Top', 'Sub', 'Desc', 'Hot', 'Image', 'A', 'B', 'Price', 'C', 'Ship', 'In stock']," &
                          " ['Mug', '', 'Short mug', 'Kitchen', 'Cups', 'A mug', '<b>hot</b>', '', '', '', 4.5, '', 1.25, True]," &
                          " ['Plate', '', '', 'Kitchen', 'Plates', '', '', '', '', '', 3, '', 0, False]," &
                          " ['Bowl', '', '', 'Kitchen', 'Plates', '', '', '', '', '', '', '', '', '']]" & vbLf &
                          "[s.write(r, c, v) for r, row in enumerate(rows) for c, v in enumerate(row) if v != '']" & vbLf & "b.save(sys.argv[1])")
        ' The script's path and the output path are quoted as arguments. WaitForExit makes sure
        ' the .xls exists before the selector opens it.
        Process.Start(New ProcessStartInfo("/usr/bin/python3", """" & py & """ """ & xls & """") With {.UseShellExecute = False}).WaitForExit()
        Dim folder As String = Path.Combine(StartupFolder, "Shops", "DropShop")
        ' Any DropShop folder left over is deleted, so the shop is made fresh.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Dim form As ShopForm = OpenShopForm(NewShop("Open Shop"))
        Try
            Modals(Sub() form.ButtonOpen.PerformClick(),
                   Sub(f)
                       Dim selector As ShopSelector = CType(f, ShopSelector)
                       selector.OFD.FileName = xls
                       f.BeginInvoke(New Action(AddressOf selector.BtnDropShop.PerformClick))
                   End Sub,
                   AddressOf OpenFile)
            WaitFor(Function() GoApplication.ShopData.GetName = "DropShop" AndAlso Not form.timerPopulateShopItems.Enabled)
            Dim kitchen As TreeNode = GoApplication.FindNode("Kitchen")
            ' The Top and Sub columns build Kitchen with Cups and Plates under it, one product in
            ' each.
            Assert.Equal("Cups:Mug|Plates:Plate", String.Join("|", kitchen.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & ":" & n.Nodes(0).Text)))
            Dim mug As ProductData = GoProducts.GetProduct(CStr(GoApplication.FindNode("Mug").Tag))
            ' In stock TRUE is read as not out of stock, hence "False"; Plate's FALSE gives True.
            Assert.Equal({"Short mug", "A mug", "<b>hot</b>", "4.5", "1.25", "False"},
                         {mug.GetShortDescription(), mug.GetDescription(), mug.GetHotspot1(), CStr(mug.GetPrice()), CStr(mug.GetShippingPriceAdjustment()), CStr(mug.GetOutOfStock())})
            Assert.True(GoProducts.GetProduct(CStr(GoApplication.FindNode("Plate").Tag)).GetOutOfStock())
            Assert.Equal(0D, GoProducts.GetProduct(CStr(GoApplication.FindNode("Bowl").Tag)).GetPrice()) ' empty cells leave it unset
        Finally
            CloseShopForm()
        End Try
    End Sub

    <Fact>
    Public Sub CsvReaderTakesTheExportedRowsAsWrittenWithNoRecordAfterTheLastLine()
        ' As the export writes them: every cell quoted, no comma after the last, a line feed after each row.
        Dim csv As New PelradexLibrary.Csv.CsvReader(New StringReader("""PRAA001"",""Mug"",""""" & vbLf & """"",""Cup"",""caaa001""" & vbLf), False)
        ' FieldCount is known from the first row before any record is read.
        Assert.Equal(3, csv.FieldCount)
        Assert.True(csv.ReadNextRecord())
        Assert.True(csv.ReadNextRecord())
        Assert.Equal({"", "Cup", "caaa001"}, {csv.Item(0), csv.Item(1), csv.Item(2)})
        ' The line feed after the last row does not make an extra empty record.
        Assert.False(csv.ReadNextRecord())
        ' An empty file: no fields, no record (the import then changes nothing).
        Dim empty As New PelradexLibrary.Csv.CsvReader(New StringReader(""), False)
        Assert.Equal(0, empty.FieldCount)
        Assert.False(empty.ReadNextRecord())
    End Sub

End Class
