' Drives the shop-management windows end to end through the real main window, which
' ShopFormHarness.OpenShopForm opens with a freshly made shop, and steers each modal window with
' Answer, Modals and the InSelector wrapper, so each test reads as a script of clicks. Every test
' registers its shops by appending them to persist.xml, checks the results in shop files,
' persist.xml and window captions, and ends with CloseAll in Finally so the window and persist.xml
' are reset. Shop names come from Unique, and NewShop adds its own six-character suffix to the
' folder, so a folder named exactly after a shop exists only if the program built it. The
' Collection attribute puts these tests in the xUnit collection named ShopForm, whose tests do not
' run in parallel with each other, as they share the one ShopForm default instance.
Imports LorraVik
Imports LorraVik.Classes

''' <summary>
''' Managing whole shops behind the expiry check (J14, J15, J22-J25, J28): the shop selector, the
''' new shop wizard, the archive window and the Validate buttons, opened from the main window's ribbon.
''' </summary>
<Collection("ShopForm")>
Public Class ShopsTests

    Private Shared ReadOnly Property Persist() As String
        Get
            ' Each helper reads this file afresh, so every assertion sees what the program last
            ' wrote to disk rather than a cached copy.
            Return StartupFolder & "\config\persist.xml"
        End Get
    End Property

    ''' <summary>Adds the shop file to persist.xml, as the selector keeps them.</summary>
    Private Shared Function Listed(ByVal file As String) As String
        Dim doc As New XmlDocument
        doc.Load(Persist)
        ' AppendChild returns the new element, so its text is set in the same statement; the
        ' selector shows these shops as rows under their shop names, not under this path.
        doc.SelectSingleNode("/persist/shops").AppendChild(doc.CreateElement("shop")).InnerText = file
        doc.Save(Persist)
        ' Returns the path unchanged so a call can wrap NewShop, as in Listed(NewShop(name)).
        Return file
    End Function

    Private Shared Function Unique(ByVal name As String) As String
        ' The "N" format gives 32 hex digits with no hyphens, and the first six are appended, so
        ' the same base name differs on every run.
        Return name & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    Private Shared Function PersistShops() As String
        Dim doc As New XmlDocument
        doc.Load(Persist)
        ' InnerXml keeps the tags, so tests search for "<shop>" & path & "</shop>", and a path
        ' that is only a prefix of another does not match.
        Return doc.SelectSingleNode("/persist/shops").InnerXml
    End Function

    ''' <summary>Closes the main window; the shops the test listed leave persist.xml.</summary>
    Private Shared Sub CloseAll()
        CloseShopForm()
        ' ResetPersist rewrites persist.xml from the text it captured on its first call, with help
        ' set to NO.
        ResetPersist()
    End Sub

    ''' <summary>Ribbon Open: the step runs on the shop selector, which then closes with the result.</summary>
    Private Shared Sub InSelector(ByVal form As ShopForm, ByVal [step] As Action(Of ShopSelector), Optional ByVal result As DialogResult = DialogResult.Cancel)
        ' The ribbon's Open button shows the selector modally; Answer waits for it and casts it
        ' for the step, and the result defaults to Cancel so a step that only looks opens no shop.
        Answer(result, Sub() form.ButtonOpen.PerformClick(), Sub(f) [step](CType(f, ShopSelector)))
    End Sub

    Private Shared Sub SelectRow(ByVal list As ListView, ByVal text As String)
        For Each item As ListViewItem In list.Items
            ' Each row's Selected becomes the comparison result, so only matching rows stay
            ' selected; passing "" clears the selection before a button that needs a row is
            ' pressed.
            item.Selected = item.Text = text
        Next
    End Sub

    Private Shared Function Names(ByVal list As ListView) As String
        ' Rows are joined by "|" in list order, so tests check order with EndsWith on a
        ' "|"-prefixed string, where the leading bar stops a name from matching only the tail of a
        ' longer one.
        Return String.Join("|", list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On... method.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal onMethod As String, ByVal e As EventArgs)
        ' GetMethod with NonPublic and Instance also finds protected methods inherited from
        ' Control, such as OnMouseDown, so the control's own handlers run as for a real press;
        ' with a wrong name GetMethod returns Nothing and Invoke throws.
        c.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Private Shared Function Ctl(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        ' Find with True searches all nested containers; taking item 0 throws when no control has
        ' that name, which fails the test.
        Return CType(owner.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Xml(ByVal file As String, ByVal xpath As String) As String
        Dim doc As New XmlDocument
        doc.Load(file)
        ' Text and attribute nodes give their Value; element nodes have none, so their Name is
        ' used, which lets a path such as "/product/hot_spot" test that an element is present;
        ' several matches join with commas and no match gives "".
        Return String.Join(",", doc.SelectNodes(xpath).Cast(Of XmlNode).Select(Function(n) If(n.Value, n.Name)))
    End Function

    ''' <summary>A file dialog: the path typed into its file name box, then its Open button.</summary>
    Private Shared Sub PickFile(ByVal dialog As Control, ByVal file As String)
        For Each c As Control In dialog.Controls
            ' In the dialog's control tree only the drop-down style combo box takes typed text, so
            ' every such box at any depth gets the path.
            If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = file
            PickFile(c, file)
        Next
        ' Only the outermost call, on the dialog form itself, presses the button captioned Open;
        ' First throws if no button has that caption.
        If TypeOf dialog Is Form Then dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
    End Sub

    ''' <summary>
    ''' Lists two new shops after the open one and marks the first as last loaded, so the selector
    ''' should preselect it.
    ''' </summary>
    <Fact>
    Public Sub J22_SelectorListsShopsByNameAndOpensOne()
        Dim form As ShopForm = OpenShopForm(NewShop("Open"))
        Dim a As String = Unique("Alpha"), b As String = Unique("Beta")
        GlobalSettingsData.SetLastLoadedShop(Listed(NewShop(a)))
        Listed(NewShop(b))
        Try
            InSelector(form, Sub(sel)
                                 ' Both new shops must be the last rows, in the order they were
                                 ' listed, whatever rows come before them.
                                 Assert.EndsWith("|" & a & "|" & b, "|" & Names(sel.listViewSelection))
                                 Assert.Equal("Shops|Open|Close|Expand shop on open", sel.Text & "|" & sel.buttonOpen.Text & "|" & sel.buttonClose.Text & "|" & sel.checkExpandShop2.Text)
                                 Assert.Equal(a, sel.listViewSelection.SelectedItems(0).Text)
                                 SelectRow(sel.listViewSelection, b)
                                 sel.buttonOpen.PerformClick()
                             End Sub, DialogResult.OK)
            ' Opening a shop starts the tree-filling timer; once it stops the load is done and the
            ' caption can be read.
            WaitFor(Function() Not form.timerPopulateShopItems.Enabled)
            Assert.EndsWith(" - " & b, form.Text)
            ' Close opens no shop, though the selector's last showing ended with Open.
            InSelector(form, Sub(sel)
                                 SelectRow(sel.listViewSelection, a)
                                 sel.buttonClose.PerformClick()
                             End Sub)
            ' With the default Cancel result the main window keeps the shop opened before.
            Assert.EndsWith(" - " & b, form.Text)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J23_WizardBuildsShopRegistersAndOpensIt()
        Dim form As ShopForm = OpenShopForm(NewShop("Open"))
        Dim name As String = Unique("Wiz")
        Dim keys As String = StartupFolder & "\config\keys.xml"
        ' keys.xml is replaced outright, so its text is kept here and written back in Finally.
        Dim keysText As String = IO.File.ReadAllText(keys)
        IO.File.WriteAllText(keys, "<keys><shop_key>shaz998</shop_key></keys>") ' number and letters wrap
        Try
            InSelector(form, Sub(sel)
                                 ' The outer Answer has stopped its timer before this step runs,
                                 ' so each inner Answer runs its own timer, and the selector,
                                 ' already open, is in its before list, so the wizard is the
                                 ' window answered.
                                 Answer(DialogResult.Cancel, Sub() sel.buttonCreate.PerformClick()) ' a wizard given up first
                                 Answer(DialogResult.OK, Sub() sel.buttonCreate.PerformClick(),
                                        Sub(w)
                                            Dim wiz As ShopWizard = CType(w, ShopWizard)
                                            Assert.Equal("Email", wiz.label_email.Text)
                                            Assert.Equal("", Placeholders(wiz))
                                            ' Four Nexts, with fields typed between them, reach
                                            ' the last page before Finish.
                                            wiz.Wizard1.PerformNext()
                                            wiz.text_shop_name.Text = name
                                            wiz.Wizard1.PerformNext()
                                            wiz.text_full_name.Text = "Ann Lee"
                                            wiz.Wizard1.PerformNext()
                                            wiz.text_city.Text = "Oslo"
                                            wiz.Wizard1.PerformNext()
                                            wiz.Wizard1.PerformFinish()
                                        End Sub)
                             End Sub, DialogResult.OK)
            WaitFor(Function() Not form.timerPopulateShopItems.Enabled)
            ' The wizard builds the shop under the bare name with no suffix and names the shop
            ' file after the key that keys.xml held.
            Dim file As String = StartupFolder & "\Shops\" & name & "\dat\shaz998.xml"
            Assert.Contains("<shop>" & file & "</shop>", PersistShops())
            Assert.Contains("shba001", IO.File.ReadAllText(keys))
            ' Closing the selector with OK after the wizard opens the new shop in the main window.
            Assert.EndsWith(" - " & name, form.Text)
            For Each f As String In {"keys.xml", "index.info", "header.info", "home.info", "_cart.info", "images\main-home-1.jpg"}
                Assert.True(IO.File.Exists(StartupFolder & "\Shops\" & name & "\dat\" & f), f)
            Next
            Assert.Equal("Ann Lee|Oslo|shopoptions", Xml(file, "/shop/fullname/text()") & "|" & Xml(file, "/shop/city/text()") & "|" & Xml(file, "/shop/*[translate(name(), 'O', 'o')='shopoptions']"))
        Finally
            IO.File.WriteAllText(keys, keysText)
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub WizardFinishRefusesANameAlreadyListed()
        Dim form As ShopForm = OpenShopForm(NewShop("Open"))
        Dim taken As String = Unique("Taken"), name As String = Unique("Mine")
        Listed(NewShop(taken))
        Dim file As String = Listed(NewShop(name))
        ' Types the taken name, walks to the last page, lets Answer close the refusal message with
        ' OK, and returns what the name box holds afterwards.
        Dim finishWith As Func(Of ShopWizard, String) = Function(wiz)
                                                            wiz.text_shop_name.Text = taken
                                                            For i As Integer = 1 To 4
                                                                wiz.Wizard1.PerformNext()
                                                            Next
                                                            Answer(DialogResult.OK, Sub() wiz.Wizard1.PerformFinish()) ' "already exists"
                                                            Return wiz.text_shop_name.Text
                                                        End Function
        Try
            InSelector(form, Sub(sel)
                                 ' A new shop: the name box is emptied and nothing is built, nor with the blank name.
                                 Answer(DialogResult.Cancel, Sub() sel.buttonCreate.PerformClick(),
                                        Sub(w)
                                            ' The refused new-shop wizard empties its name box;
                                            ' the second Finish meets the blank name.
                                            Assert.Equal("", finishWith(CType(w, ShopWizard)))
                                            Answer(DialogResult.OK, Sub() CType(w, ShopWizard).Wizard1.PerformFinish()) ' "Please enter a shop name"
                                        End Sub)
                                 ' An edited shop gets its own name back, which the next Finish keeps.
                                 SelectRow(sel.listViewSelection, name)
                                 Answer(DialogResult.OK, Sub() sel.buttonEdit.PerformClick(),
                                        Sub(w)
                                            Assert.Equal(name, finishWith(CType(w, ShopWizard)))
                                            CType(w, ShopWizard).Wizard1.PerformFinish()
                                        End Sub)
                                 ' Exactly one row still carries the taken name, so neither Finish
                                 ' added another.
                                 Assert.Single(sel.listViewSelection.Items.Cast(Of ListViewItem), Function(i) i.Text = taken)
                             End Sub)
            ' NewShop put the listed shop in a folder with a further suffix, so a folder named
            ' exactly after it could only come from the wizard building one.
            Assert.False(Directory.Exists(StartupFolder & "\Shops\" & taken))
            ' Shops\dat is where the Shops\name\dat pattern lands for a blank name, so its absence
            ' shows the blank Finish built nothing.
            Assert.False(Directory.Exists(StartupFolder & "\Shops\dat"))
            Assert.Equal(form.CurrentShopPath, GoApplication.ShopData.GetFilePath) ' still the open shop
            ' The edited shop's name attribute is unchanged, since the wizard restored its own
            ' name and Finish kept it.
            Assert.Equal(name, Xml(file, "/shop/@name"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J24_WizardEditsDetailsOfAnotherShopOnly()
        Dim current As String = Unique("Open"), name As String = Unique("Edit")
        Dim form As ShopForm = OpenShopForm(NewShop(current))
        ' NewShop does not list its shop, so the open one is listed here to appear as a selector
        ' row.
        Listed(GoApplication.ShopData.GetFileName(True))
        Dim file As String = Listed(NewShop(name))
        Try
            InSelector(form, Sub(sel)
                                 SelectRow(sel.listViewSelection, "")
                                 ' No modal is expected, so no Answer wraps this click; one that
                                 ' opened would block the test.
                                 sel.ButtonEdit2.PerformClick() ' nothing selected: nothing to edit
                                 SelectRow(sel.listViewSelection, current)
                                 ' Editing the open shop is refused with a message, closed with
                                 ' OK, and no wizard opens.
                                 Answer(DialogResult.OK, Sub() sel.buttonEdit.PerformClick()) ' "currently open"
                                 SelectRow(sel.listViewSelection, name)
                                 Answer(DialogResult.OK, Sub() sel.buttonEdit.PerformClick(),
                                        Sub(w)
                                            Dim wiz As ShopWizard = CType(w, ShopWizard)
                                            ' The wizard opens filled from the selected shop's
                                            ' file.
                                            Assert.Equal(name, wiz.text_shop_name.Text)
                                            wiz.text_shop_name.Text = "Edited"
                                            wiz.text_company_name.Text = "Lee Ltd"
                                            For i As Integer = 1 To 4
                                                wiz.Wizard1.PerformNext()
                                            Next
                                            wiz.Wizard1.PerformFinish()
                                        End Sub)
                                 ' The list's last row now shows the new name.
                                 Assert.EndsWith("|Edited", Names(sel.listViewSelection))
                             End Sub)
            ' Both edits reach the edited shop's own file, not the open one.
            Assert.Equal("Edited|Lee Ltd", Xml(file, "/shop/@name") & "|" & Xml(file, "/shop/companyname/text()"))
            ' The open shop stays the one the main window saves.
            Assert.Equal(form.CurrentShopPath, GoApplication.ShopData.GetFilePath)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J25_DeleteRemovesFolderAndRegistrationBeforeAShopWasShown()
        Dim form As ShopForm = OpenShopForm(NewShop("Open"))
        Dim name As String = Unique("Gone")
        Dim file As String = Listed(NewShop(name))
        ' Two GetDirectoryName steps climb from Shops/name/dat/shaa001.xml to Shops/name, the
        ' shop's own folder.
        Dim folder As String = Path.GetDirectoryName(Path.GetDirectoryName(file.Replace("\", "/")))
        GoApplication.Shopform = Nothing ' as before the first tree fill sets it (timerPopulateShopItems_Tick)
        Try
            InSelector(form, Sub(sel)
                                 Dim list As ListView = sel.listViewSelection
                                 SelectRow(list, "")
                                 sel.buttonDelete2.PerformClick() ' nothing selected: nothing to delete
                                 ' A press where no row is turns Open, Edit and Delete off; a press on a row selects it and turns them on.
                                 Raise(list, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, list.ClientSize.Width - 2, list.ClientSize.Height - 2, 0))
                                 Assert.Equal("False|False|False", sel.buttonOpen.Enabled & "|" & sel.buttonEdit.Enabled & "|" & sel.buttonDelete.Enabled)
                                 Dim row As Drawing.Rectangle = list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).Bounds
                                 ' Integer division finds the middle of the row's bounds: a row at
                                 ' X 0, width 200, Y 34, height 17 is pressed at (100, 42).
                                 Raise(list, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, row.X + row.Width \ 2, row.Y + row.Height \ 2, 0))
                                 Assert.Equal("True|True|True|" & name, sel.buttonOpen.Enabled & "|" & sel.buttonEdit.Enabled & "|" & sel.buttonDelete.Enabled & "|" & list.SelectedItems(0).Text)
                                 ' Yes answers the delete confirmation.
                                 Answer(DialogResult.Yes, Sub() sel.buttonDelete.PerformClick())
                                 Assert.DoesNotContain(name, Names(sel.listViewSelection))
                             End Sub)
            ' Both the shop's folder and its persist.xml entry are gone.
            Assert.False(Directory.Exists(folder))
            Assert.DoesNotContain(file, PersistShops())
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J28_ExpandAndRestoreShopBoxesFollowEachOtherIntoPersist()
        Dim form As ShopForm = OpenShopForm(NewShop("Open"))
        Try
            InSelector(form, Sub(sel)
                                 ' Reads persist.xml on every call, so each click must save the
                                 ' setting at once.
                                 Dim state As Func(Of String) = Function() sel.checkExpandShop.Checked & "|" & sel.checkExpandShop2.Checked & "|" & Xml(Persist, "/persist/expand_shop/text()")
                                 ' The shipped persist.xml starts with both boxes checked.
                                 Assert.Equal("True|True|1", state())
                                 ' Clicking either box moves both boxes and the stored flag
                                 ' together.
                                 sel.checkExpandShop2.PerformClick()
                                 Assert.Equal("False|False|0", state())
                                 sel.checkExpandShop.PerformClick()
                                 Assert.Equal("True|True|1", state())
                                 ' "Open shop automatically on load" likewise, each change told in the show-once note.
                                 Dim restore As Func(Of String) = Function() sel.checkRestoreShop.Checked & "|" & sel.checkRestoreShop2.Checked & "|" & Xml(Persist, "/persist/shop_restore/text()")
                                 Dim note As String = ""
                                 Assert.Equal("True|True|1", restore())
                                 ' Each change opens a message window; its label_message1 text is
                                 ' captured before Answer closes it.
                                 Answer(DialogResult.OK, Sub() sel.checkRestoreShop2.PerformClick(), Sub(d) note = Ctl(Of Label)(d, "label_message1").Text)
                                 Assert.Equal("False|False|0|The program will start without opening a shop.", restore() & "|" & note)
                                 Answer(DialogResult.OK, Sub() sel.checkRestoreShop.PerformClick(), Sub(d) note = Ctl(Of Label)(d, "label_message1").Text)
                                 Assert.Equal("True|True|1|The last shop you worked on will open when the program starts.", restore() & "|" & note)
                             End Sub)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J14_ArchiveBacksUpListsRestoresDeletesAndSelectorImportsIt()
        ' Builds a shop with one category and one product through the data classes before any
        ' window opens, so the backup holds real files.
        Dim file As String = NewShop(Unique("Arc"))
        Dim sd As New ShopData(file)
        ' A category or product file is its key, taken from the shop file, plus ".xml" in the
        ' shop's dat folder.
        Dim cat As String = sd.GetFilePath & sd.GetNextCategoryKey & ".xml"
        Dim prod As String = sd.GetFilePath & sd.GetNextProductKey & ".xml"
        CategoryData.Create(file, cat, "Teas")
        ProductData.Create(prod, "Green Tea", cat)
        Directory.CreateDirectory(StartupFolder & "\backup") ' made by the build beside the program
        ' An archive whose entry name has no backslash: a file named by a path of this machine.
        Dim loose As String = Path.GetTempPath & Unique("loose") & ".txt", rooted As String = Unique("rooted")
        IO.File.WriteAllText(loose, "tea")
        ' CreateNew fails if the file already exists, which the unique name avoids.
        Dim zip As New ZipFile(StartupFolder & "\backup\" & rooted & ".SF4", 4, FileMode.CreateNew)
        zip.Add(loose)
        zip.Close()
        ' This temp copy outlives the delete in the archive window and is fed to the selector's
        ' import later.
        IO.File.Copy(StartupFolder & "\backup\" & rooted & ".SF4", Path.GetTempPath & rooted & ".SF4")
        Dim form As ShopForm = OpenShopForm(file)
        Dim kept As String = Path.GetTempPath & Unique("kept") & ".SF4"
        Try
            Answer(DialogResult.Cancel, Sub() form.ButtonArchive.PerformClick(),
                   Sub(z)
                       Dim zf As ZipForm = CType(z, ZipForm)
                       Dim archives As ListView = Ctl(Of ListView)(zf, "ListViewArchive"), entries As ListView = Ctl(Of ListView)(zf, "fileListView")
                       ' Selecting the hand-made archive fills the second list with its entries.
                       SelectRow(archives, archives.Items.Cast(Of ListViewItem).Single(Function(i) i.Text.Contains(rooted)).Text)
                       ' Its one entry shows the full machine path, with an empty sixth column.
                       Assert.Equal(loose & "@", String.Join(",", entries.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "@" & i.SubItems(5).Text)))
                       zf.ButtonDelete.PerformClick()
                       ' The minutes before and after the backup are both kept, so the check holds
                       ' if the clock turns a minute during it.
                       Dim stamps As String = Now.ToString("yyyyMMddHHmm")
                       zf.ButtonBackup.PerformClick()
                       WaitFor(Function() Not zf.TimerRefresh.Enabled)
                       stamps &= "|" & Now.ToString("yyyyMMddHHmm")
                       Dim item As ListViewItem = archives.Items.Cast(Of ListViewItem).Single(Function(i) i.Text.Contains(sd.GetName))
                       Dim archive As String = item.Text
                       ' The archive name ends in a twelve-digit stamp and the four characters
                       ' ".SF4", so the twelve characters starting sixteen from the end are the
                       ' stamp, which must equal one of the two minutes.
                       Assert.Contains(archive.Substring(archive.Length - 16, 12), stamps) ' zero-padded, so no two dates share a name
                       item.Selected = True
                       Dim rows As String = String.Join(",", entries.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "@" & i.SubItems(5).Text))
                       ' The product entry's sixth column is its folder: the dat path without its
                       ' trailing backslash.
                       Assert.Contains(prod.Substring(prod.LastIndexOf("\") + 1) & "@" & sd.GetFilePath.TrimEnd("\"c), rows)
                       Assert.Contains("shaa001.xml@", rows)
                       Dim doc As New XmlDocument
                       doc.Load(prod)
                       ' Changes the product on disk so Restore can be seen putting back the
                       ' archived name.
                       doc.DocumentElement.SetAttribute("name", "Changed")
                       doc.Save(prod)
                       zf.ButtonRestore.PerformClick()
                       Assert.Equal("Green Tea", Xml(prod, "/product/@name"))
                       ' A copy outside the backup folder keeps the archive for the import after
                       ' it is deleted here.
                       IO.File.Copy(archive, kept)
                       zf.ButtonDelete.PerformClick()
                       Assert.False(IO.File.Exists(archive))
                       Assert.DoesNotContain(archive, Names(archives))
                   End Sub)
            ' The selector's "from archive" brings a lost shop back and lists it.
            Directory.Delete(Path.GetDirectoryName(Path.GetDirectoryName(file.Replace("\", "/"))), True)
            ' The shop's folder was just removed, so only the import can bring it back.
            InSelector(form, Sub(sel)
                                 ' The file dialog gets the kept path; Answer then sets OK only if
                                 ' the Open click has not closed it.
                                 Answer(DialogResult.OK, Sub() sel.ButtonFromArchive.PerformClick(), Sub(d) PickFile(d, kept))
                                 Assert.EndsWith("|" & sd.GetName, "|" & Names(sel.listViewSelection))
                                 ' A file that is no archive, and one whose entry has no backslash: the code's own notice, and the "Extracting" window closes.
                                 IO.File.WriteAllText(kept, "no zip")
                                 ' The overwritten kept file is no archive; the temp copy of the
                                 ' hand-made archive has an entry with no backslash.
                                 For Each notShop As String In {kept, Path.GetTempPath & rooted & ".SF4"}
                                     Dim notice As String = ""
                                     ' Two modals open in turn: the file dialog, given the path,
                                     ' then the notice, whose caption is read before it closes;
                                     ' Modals asserts exactly two opened.
                                     Modals(Sub() sel.ButtonFromArchive.PerformClick(), Sub(d) PickFile(d, notShop),
                                            Sub(m)
                                                notice = m.Text
                                                m.DialogResult = DialogResult.OK
                                            End Sub)
                                     Assert.Equal("Error", notice)
                                     ' No "Extracting" info window is left open after either
                                     ' failure.
                                     Assert.DoesNotContain(Application.OpenForms.OfType(Of Global.LorraVik.Dialogs.InfoForm), Function(i) i.Text = "Extracting")
                                 Next
                             End Sub)
            ' The product file is back from the import with the name the archive held.
            Assert.Equal("Green Tea", Xml(prod, "/product/@name"))
            Assert.Contains("<shop>" & file & "</shop>", PersistShops())
        Finally
            ' The archive window already deleted the hand-made archive from the backup folder, so
            ' only the temp copies are removed.
            IO.File.Delete(kept)
            IO.File.Delete(Path.GetTempPath & rooted & ".SF4")
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub J15_ValidateBringsEveryFileUpToDateAndPriceFixDividesOnce()
        ' An old-format shop: two categories hold the same product, whose price is in hundredths.
        Dim file As String = NewShop(Unique("Old"))
        ' dat keeps its trailing backslash, so file names append directly.
        Dim dat As String = file.Substring(0, file.LastIndexOf("\") + 1)
        Dim doc As New XmlDocument
        doc.Load(file)
        ' Both categories go into the shop file's list, each holding prold in its own file, while
        ' prold's own category list stays empty.
        doc.SelectSingleNode("/shop/categories").InnerXml = "<category id=""caold1"" /><category id=""caold2"" />"
        doc.Save(file)
        For Each c As String In {"caold1", "caold2"}
            IO.File.WriteAllText(dat & c & ".xml", "<category id=""" & c & """ name=""" & c & """ active=""1"" version=""4.0""><categories /><products><product id=""prold"" /></products></category>")
        Next
        IO.File.WriteAllText(dat & "prold.xml", "<product id=""prold"" name=""Old Tea"" active=""1"" version=""4.0""><price>1999</price><categories /></product>")
        Dim form As ShopForm = OpenShopForm(file)
        Try
            form.ButtonValidatetoLatest.PerformClick()
            ' Validate raises the product to 4.4, fills its categories from the two that hold it,
            ' adds hot_spot, and leaves the stored price alone.
            Assert.Equal("4.4|1999|caold1,caold2|hot_spot", Xml(dat & "prold.xml", "/product/@version") & "|" & Xml(dat & "prold.xml", "/product/price/text()") & "|" &
                         Xml(dat & "prold.xml", "/product/categories/category/@id") & "|" & Xml(dat & "prold.xml", "/product/hot_spot"))
            ' The category also reaches 4.4 and gains a UserKeys element.
            Assert.Equal("4.4|UserKeys", Xml(dat & "caold2.xml", "/category/@version") & "|" & Xml(dat & "caold2.xml", "/category/UserKeys"))
            ' The price fix shows a message, closed with OK.
            Answer(DialogResult.OK, Sub() form.ButtonValidateWithPrice.PerformClick())
            ' 1999 hundredths divided once by 100 gives 19.99.
            Assert.Equal("19.99", Xml(dat & "prold.xml", "/product/price/text()"))
        Finally
            CloseAll()
        End Try
    End Sub

End Class
