Imports LorraVik.Dialogs
Imports LorraVik.Classes

Imports System.Xml
Imports System.IO


Imports DevComponents.DotNetBar

Public Class ShopSelector
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub ShopSelector_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.listViewSelection.LargeImageList = Me.LargeImageList
        Me.DialogResult = Windows.Forms.DialogResult.None
        Me.UpdateLang()

        Me.LoadShops()

    End Sub

    ''' <summary>
    ''' Returns the name of the selected shop
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetSelectedShop() As String

        Return Me.listViewSelection.SelectedItems.Item(0).Tag.ToString

    End Function

    ''' <summary>
    ''' Returns true if the restore shop checkbox is checked
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetRestoreShopStatus() As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Returns true if the expand shop checkbox is checked
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetExpandShopStatus() As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Renames a node
    ''' </summary>
    ''' <param name="_oldName"></param>
    ''' <param name="_newName"></param>
    ''' <remarks></remarks>
    Friend Sub RenameNode(ByVal _oldName As String, ByVal _newName As String)

        Dim currentNode As ListViewItem

        For Each currentNode In Me.listViewSelection.Items

            If currentNode.Text.Equals(_oldName) Then

                currentNode.Text = _newName

                Return

            End If
        Next

    End Sub

    Private Sub checkExpandShop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim settingsNode As XmlNode
        Dim doc As New XmlDocument
        Dim dialogTitle, dialogMessage As String

        doc.Load(Application.StartupPath + "\config\persist.xml")

        dialogTitle = ""
        dialogMessage = SF4BaseForm.languageClass.GetControlText("/language/show_once_dialogs/auto_shop_load/message2", "shop_selector", "")

        If Me.checkExpandShop.Checked = True Then

            doc.DocumentElement.SelectSingleNode("/persist/expand_shop").InnerText = "1"

        Else

            doc.DocumentElement.SelectSingleNode("/persist/expand_shop").InnerText = "0"

        End If

        doc.Save(Application.StartupPath + "\config\persist.xml")

    End Sub

    Private Sub checkRestoreShop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkRestoreShop.CheckedChanged

        Dim settingsNode As XmlNode
        Dim doc As New XmlDocument
        Dim dialogTitle, dialogMessage As String

        doc.Load(Application.StartupPath + "\config\persist.xml")
        checkRestoreShop2.Checked = sender.checked
        ' Already so in persist.xml (LoadShops sets the box from it): nothing to save or tell
        If doc.DocumentElement.SelectSingleNode("/persist/shop_restore").InnerText.Equals(IIf(sender.checked, "1", "0")) Then Return

        dialogTitle = ""
        dialogMessage = SF4BaseForm.languageClass.GetControlText("/language/show_once_dialogs/auto_shop_load/message2", "shop_selector", "")

        If Me.checkRestoreShop.Checked = True Then

            doc.DocumentElement.SelectSingleNode("/persist/shop_restore").InnerText = "1"
            If SF4BaseForm.languageClass.GetControlText("/language/show_once_dialogs/auto_shop_load", "shop_selector", "show_warning").Equals("1") Then

                dialogTitle = SF4BaseForm.languageClass.GetControlText("/language/show_once_dialogs/auto_shop_load/message1_on", "shop_selector", "")

                Dim showWarningForm As New ShowOnce.ShowWarning
                showWarningForm.SetValues(dialogTitle, dialogMessage)

                showWarningForm.ShowDialog()

                If showWarningForm.GetCheckShowAgainStatus() = False Then

                    SF4BaseForm.languageClass.SetControlText("/language/show_once_dialogs/auto_shop_load", "shop_selector", "show_warning", "0")

                End If

            End If

        Else

            doc.DocumentElement.SelectSingleNode("/persist/shop_restore").InnerText = "0"
            If SF4BaseForm.languageClass.GetControlText("/language/show_once_dialogs/auto_shop_load", "shop_selector", "show_warning").Equals("1") Then

                dialogTitle = SF4BaseForm.languageClass.GetControlText("/language/show_once_dialogs/auto_shop_load/message1_off", "shop_selector", "")

                Dim showWarningForm As New ShowOnce.ShowWarning
                showWarningForm.SetValues(dialogTitle, dialogMessage)

                showWarningForm.ShowDialog()

                If showWarningForm.GetCheckShowAgainStatus() = False Then

                    SF4BaseForm.languageClass.SetControlText("/language/show_once_dialogs/auto_shop_load", "shop_selector", "show_warning", "0")

                End If

            End If

        End If

        doc.Save(Application.StartupPath + "\config\persist.xml")

    End Sub

    Private Sub buttonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonClose.Click

        Me.Close()

    End Sub

    Private Sub buttonOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonOpen.Click

        Me.listViewSelection_DoubleClick(Nothing, Nothing)

    End Sub

    Private Sub buttonDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonDelete.Click

        Dim shopNode As XmlNode
        Dim shopFolder As String
        Dim file As XmlDocument

        If Me.listViewSelection.SelectedItems.Count = 0 Then Return
        'check if shop is open
        If GoApplication.Shopform IsNot Nothing AndAlso Not (GoApplication.Shopform.CurrentShopName.Equals(Me.listViewSelection.SelectedItems.Item(0).Text) = False) Then

            SFASK.AskQuestion("This shop is currently open, please close it first", "Delete Shop Error")

            Return

        End If

        ' get confirmation
        If SFASK.AskQuestion("Delete " & Me.listViewSelection.SelectedItems.Item(0).Text & "?", "Delete Shop Warning", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            shopFolder = Me.listViewSelection.SelectedItems.Item(0).Tag.ToString

            shopFolder = shopFolder.Substring(0, shopFolder.LastIndexOf("\"))
            shopFolder = shopFolder.Substring(0, shopFolder.LastIndexOf("\"))

            file = New XmlDocument

            file.Load(Application.StartupPath + "\config\persist.xml")

            For Each shopNode In file.DocumentElement.SelectSingleNode("/persist/shops").ChildNodes

                If shopNode.InnerText = Me.listViewSelection.SelectedItems.Item(0).Tag.ToString Then

                    file.DocumentElement.SelectSingleNode("/persist/shops").RemoveChild(shopNode)

                End If

            Next

            file.Save(Application.StartupPath + "\config\persist.xml")

            Try
                'shop folder
                Directory.Delete(shopFolder, True)

            Catch e2 As Exception
                SFASK.AskQuestion("Could not delete shop folder " & shopFolder & vbCrLf & vbCrLf + e2.Message, "Delete Shop Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

            Me.listViewSelection.Items.Remove(Me.listViewSelection.SelectedItems.Item(0))


        End If

    End Sub

    Friend Function GetShops() As PelradexLibrary.Collections.KeyedList

        Dim shops As PelradexLibrary.Collections.KeyedList
        Dim viewItem As ListViewItem

        shops = New PelradexLibrary.Collections.KeyedList

        For Each viewItem In listViewSelection.Items

            shops.Add(viewItem.Text, viewItem.Tag)

        Next

        Return shops

    End Function

    Private Sub buttonEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonEdit.Click

        If Me.listViewSelection.SelectedItems.Count = 0 Then Return
        'check if shop is open
        If GoApplication.Shopform IsNot Nothing AndAlso Not (GoApplication.Shopform.CurrentShopName.Equals(Me.listViewSelection.SelectedItems.Item(0).Text) = False) Then

            SFASK.AskQuestion("This shop is currently open, please close it first", "Edit Shop Error")

            Return

        End If

        Dim SelectedItem As ListViewItem = Me.listViewSelection.SelectedItems.Item(0)
        Dim shopList As PelradexLibrary.Collections.KeyedList
        Dim viewItem As ListViewItem
        Dim editShop As ShopWizard
        Dim openShop As ShopData = GoApplication.ShopData ' the wizard's ShopData loads replace it

        shopList = New PelradexLibrary.Collections.KeyedList

        For Each viewItem In listViewSelection.Items

            Try
                shopList.Add(viewItem.Text, viewItem.Tag)
            Catch ex As Exception

            End Try

        Next

        shopList.Remove(SelectedItem.Text)

        editShop = New ShopWizard(SelectedItem.Tag.ToString, shopList)

        editShop.BringToFront()

        If editShop.ShowDialog = Windows.Forms.DialogResult.OK Then

            SelectedItem.Text = editShop.GetShopName

            SelectedItem.Selected = True
            Me.buttonOpen.Enabled = True
            Me.buttonDelete.Enabled = True
            Me.buttonEdit.Enabled = True

        End If
        GoApplication.ShopData = openShop

    End Sub

    Private Sub buttonCreate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonCreate.Click

        Me.CreateShop(False, False)

    End Sub

    Private Sub ButtonCreateCSV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCreateCSV.Click

        Me.CreateShop(True, False)

    End Sub

    Private Sub CreateShop(ByVal _FromCSV As Boolean, ByVal _dropshop As Boolean)

        Dim newShopList As XmlDocumentFragment
        Dim worker, shopFolder As String
        Dim viewItem As ListViewItem
        Dim RestoreShop As Boolean = True
        Dim listing, FileN As String
        Dim shopspot, fileoffset As Integer
        Dim filedata As XmlDocument
        Dim shdata As ShopData
        Dim shopList As PelradexLibrary.Collections.KeyedList
        Dim shopNode, Node As XmlNode
        Dim re As StreamReader
        Dim wr As StreamWriter

        shopList = New PelradexLibrary.Collections.KeyedList

        For Each viewItem In listViewSelection.Items

            Try
                shopList.Add(viewItem.Text, viewItem.Tag)
            Catch ex As Exception

            End Try

        Next
        viewItem = Nothing
        'create a new shop
        If _FromCSV = False Then

            Dim openShop As ShopData = GoApplication.ShopData ' the wizard's ShopData loads replace it
            Dim newShop As New ShopWizard("", shopList)
            newShop.BringToFront()

            If newShop.ShowDialog = Windows.Forms.DialogResult.OK Then

                viewItem = New ListViewItem(newShop.GetShopName, 0)
                viewItem.Tag = newShop.GetShopFilename

                'always open newly created shops
                RestoreShop = newShop.GetOpenShop

            Else

                GoApplication.ShopData = openShop
                Exit Sub

            End If
        Else
            'work out which import
            If _dropshop Then
                OFD.Filter = "Excel Files|*.xls|All Files|*.*"
            Else
                OFD.Filter = "CSV Files|*.csv|Text Files|*.txt|All Files|*.*"
            End If
            If OFD.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim CSVFile As New CSVImport(OFD.FileName, _dropshop)


                If CSVFile.CreatedStatus Then

                    viewItem = New ListViewItem(CSVFile.GetShopName, 0)

                    viewItem.Tag = CSVFile.GetFilename

                    For Each existingItem As ListViewItem In listViewSelection.Items

                        If existingItem.Text.Equals(viewItem.Text) Then

                            Dim doc As New XmlDocument

                            doc.Load(Application.StartupPath + "\config\persist.xml")

                            For Each shopNode In doc.DocumentElement.SelectSingleNode("/persist/shops").ChildNodes

                                If shopNode.InnerText = existingItem.Tag.ToString Then

                                    doc.DocumentElement.SelectSingleNode("/persist/shops").RemoveChild(shopNode)

                                End If

                            Next

                            doc.Save(Application.StartupPath + "\config\persist.xml")

                            Me.listViewSelection.Items.Remove(existingItem)


                        End If
                    Next

                Else

                    Exit Sub


                End If
            Else

                Exit Sub

            End If
        End If

        Me.listViewSelection.Items.Add(viewItem)
        viewItem.Selected = True

        'copy blank data files to shop folder for data

        shdata = New ShopData(viewItem.Tag.ToString)

        'filename and directory of new shop
        worker = shdata.GetFileName(True)
        shopFolder = worker.Substring(0, worker.LastIndexOf("\") + 1)
        worker = worker.Remove(0, worker.LastIndexOf("\"))

        'create blank data files
        'about
        wr = File.CreateText(shopFolder + "about" + ".info")
        re = New StreamReader(Application.StartupPath + "//config//templates//about.dat")
        wr.Write(re.ReadToEnd)
        wr.Close()
        re.Close()
        'header
        wr = File.CreateText(shopFolder + "header" + ".info")
        re = New StreamReader(Application.StartupPath + "//config//templates//header.dat")
        wr.Write(re.ReadToEnd)
        wr.Close()
        re.Close()
        'footer
        wr = File.CreateText(shopFolder + "footer" + ".info")
        re = New StreamReader(Application.StartupPath + "//config//templates//footer.dat")
        wr.Write(re.ReadToEnd)
        wr.Close()
        re.Close()
        'help
        wr = File.CreateText(shopFolder + "help" + ".info")
        re = New StreamReader(Application.StartupPath + "//config//templates//help.dat")
        wr.Write(re.ReadToEnd)
        wr.Close()
        re.Close()
        'home
        wr = File.CreateText(shopFolder + "home" + ".info")
        re = New StreamReader(Application.StartupPath + "//config//templates//home.dat")
        wr.Write(re.ReadToEnd)
        wr.Close()
        re.Close()
        'terms
        wr = File.CreateText(shopFolder + "terms" + ".info")
        re = New StreamReader(Application.StartupPath + "//config//templates//terms.dat")
        wr.Write(re.ReadToEnd)
        wr.Close()
        re.Close()

        filedata = New XmlDocument
        filedata.Load(Application.StartupPath + "\config\persist.xml")
        newShopList = filedata.CreateDocumentFragment
        newShopList.InnerXml = "<shop>" & shdata.GetFileName(True) & "</shop>"

        'remove any other pointers
        Node = filedata.SelectSingleNode("/persist/shops")

        For Each shopNode In Node.ChildNodes

            If shopNode.InnerText = shdata.GetFileName(True) Then

                Node.RemoveChild(shopNode)

            End If

        Next

        Node.AppendChild(newShopList)
        filedata.Save(Application.StartupPath + "\config\persist.xml")


        If RestoreShop = True Then

            Me.buttonOpen_Click(Nothing, Nothing)

        End If

        Me.buttonOpen.Enabled = True
        Me.buttonDelete.Enabled = True
        Me.buttonEdit.Enabled = True

    End Sub

    Private Sub listViewSelection_DoubleClick(ByVal sender As Object, ByVal args As EventArgs) Handles listViewSelection.DoubleClick

        If Me.listViewSelection.SelectedIndices.Count = 1 Then

            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If

    End Sub

    Private Sub listViewSelection_AfterLabelEdit(ByVal sender As Object, ByVal args As LabelEditEventArgs)



    End Sub

    Private Sub listViewSelection_MouseDown(ByVal sender As Object, ByVal args As MouseEventArgs) Handles listViewSelection.MouseDown

        Dim item As ListViewItem = Nothing

        Try

            item = Me.listViewSelection.GetItemAt(args.X, args.Y)

            item.Selected = True
            item.EnsureVisible()

            Me.buttonOpen.Enabled = True
            Me.buttonEdit.Enabled = True
            Me.buttonDelete.Enabled = True

        Catch ex As Exception

            Me.buttonOpen.Enabled = False
            Me.buttonEdit.Enabled = False
            Me.buttonDelete.Enabled = False

        End Try

        If args.Button = MouseButtons.Right Then

        End If

    End Sub

    Private Sub LoadShops()

        Dim shopNode As XmlNode
        Dim shopDoc As XmlDocument
        Dim loadError, loadSuccess As String
        Dim viewItem As ListViewItem
        Dim SelectedShop As String = GlobalSettingsData.GetLastLoadedShop
        Dim shopFile As XmlDocument

        shopFile = New XmlDocument

        shopFile.Load(Application.StartupPath + "\config\persist.xml")

        'expand shop on open
        Me.checkExpandShop.Checked = shopFile.DocumentElement.SelectSingleNode("/persist/expand_shop").InnerText.Equals("1")

        'restore last opened shop on restart
        Me.checkRestoreShop.Checked = shopFile.DocumentElement.SelectSingleNode("/persist/shop_restore").InnerText.Equals("1")

        viewItem = Nothing
        loadSuccess = ""

        Me.listViewSelection.Clear()

        For Each shopNode In shopFile.DocumentElement.SelectSingleNode("/persist/shops").ChildNodes

            loadError = ""

            Try
                loadError = "Error occured with file " & shopNode.InnerText & ". "

                shopDoc = New XmlDocument

                If shopNode.InnerText.StartsWith("..\") Then
                    shopNode.InnerText = GoApplication.StartupPath & shopNode.InnerText.Substring(2)

                End If
                shopDoc.Load(shopNode.InnerText)

                loadError = loadError & "Shop passed xml load so the error wasnt there. "

                loadError = loadError & "Attempting to read the shop name from the xml file. "

                viewItem = New ListViewItem(shopDoc.DocumentElement.Attributes.GetNamedItem("name").Value, 0)
                viewItem.Tag = shopNode.InnerText
                viewItem.Selected = shopNode.InnerText.Equals(SelectedShop)

                'enable the #Open#, #Edit# and #Delete# buttons
                If viewItem.Selected = True Then

                    Me.buttonOpen.Enabled = True
                    Me.buttonDelete.Enabled = True
                    Me.buttonEdit.Enabled = True

                End If

                loadSuccess = loadSuccess & "Shop """ & viewItem.Text & """ successfully loaded." & vbCrLf

            Catch ex As Exception
                'may be something wrong with shop file
            End Try

            Try

                Me.listViewSelection.Items.Add(viewItem)
            Catch ex As Exception
            End Try
            viewItem = Nothing
        Next

    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CreateXLSShop()

    End Sub

    Friend Shared Sub SendMessage(ByVal _message As String)

    End Sub

    Private Sub CreateXLSShop()

        Dim newShopList As XmlDocumentFragment
        Dim worker, shopFolder As String
        Dim viewItem As ListViewItem
        Dim RestoreShop As Boolean = True
        Dim listing, FileN As String
        Dim shopspot, fileoffset As Integer
        Dim filedata As XmlDocument
        Dim shdata As ShopData
        Dim shopList As PelradexLibrary.Collections.KeyedList
        Dim shopNode, Node As XmlNode
        Dim re As StreamReader
        Dim wr As StreamWriter

        shopList = New PelradexLibrary.Collections.KeyedList

        For Each viewItem In listViewSelection.Items

            Try
                shopList.Add(viewItem.Text, viewItem.Tag)
            Catch ex As Exception

            End Try

        Next

        viewItem = Nothing

        'open xls file
        If OFDXLS.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim xlsImporter As New XLSImport(OFDXLS.FileName)


            If xlsImporter.CreatedStatus Then

                viewItem = New ListViewItem(xlsImporter.GetShopName, 0)

                viewItem.Tag = xlsImporter.GetFilename

                For Each existingItem As ListViewItem In listViewSelection.Items

                    If existingItem.Text.Equals(viewItem.Text) Then

                        Dim doc As New XmlDocument
                        doc.Load(Application.StartupPath + "\config\persist.xml")

                        For Each shopNode In doc.DocumentElement.SelectSingleNode("/persist/shops").ChildNodes

                            If shopNode.InnerText = existingItem.Tag.ToString Then

                                doc.DocumentElement.SelectSingleNode("/persist/shops").RemoveChild(shopNode)

                            End If

                        Next

                        doc.Save(Application.StartupPath + "\config\persist.xml")

                        Me.listViewSelection.Items.Remove(existingItem)

                    End If

                Next

                Me.listViewSelection.Items.Add(viewItem)
                viewItem.Selected = True

                shdata = New ShopData(viewItem.Tag.ToString)

                worker = shdata.GetFileName(True)
                shopFolder = worker.Substring(0, worker.LastIndexOf("\") + 1)
                worker = worker.Remove(0, worker.LastIndexOf("\"))

                'create blank data files
                'about
                wr = File.CreateText(shopFolder + "about" + ".info")
                re = New StreamReader(Application.StartupPath + "//config//templates//about.dat")
                wr.Write(re.ReadToEnd)
                wr.Close()
                re.Close()
                'header
                wr = File.CreateText(shopFolder + "header" + ".info")
                re = New StreamReader(Application.StartupPath + "//config//templates//header.dat")
                wr.Write(re.ReadToEnd)
                wr.Close()
                re.Close()
                'footer
                wr = File.CreateText(shopFolder + "footer" + ".info")
                re = New StreamReader(Application.StartupPath + "//config//templates//footer.dat")
                wr.Write(re.ReadToEnd)
                wr.Close()
                re.Close()
                'help
                wr = File.CreateText(shopFolder + "help" + ".info")
                re = New StreamReader(Application.StartupPath + "//config//templates//help.dat")
                wr.Write(re.ReadToEnd)
                wr.Close()
                re.Close()
                'home
                wr = File.CreateText(shopFolder + "home" + ".info")
                re = New StreamReader(Application.StartupPath + "//config//templates//home.dat")
                wr.Write(re.ReadToEnd)
                wr.Close()
                re.Close()
                'terms
                wr = File.CreateText(shopFolder + "terms" + ".info")
                re = New StreamReader(Application.StartupPath + "//config//templates//terms.dat")
                wr.Write(re.ReadToEnd)
                wr.Close()
                re.Close()

                filedata = New XmlDocument
                filedata.Load(Application.StartupPath + "\config\persist.xml")
                newShopList = filedata.CreateDocumentFragment
                newShopList.InnerXml = "<shop>" & shdata.GetFileName(True) & "</shop>"

                'remove any other pointers
                Node = filedata.SelectSingleNode("/persist/shops")
                For Each shopNodespare As XmlNode In Node.ChildNodes

                    If shopNodespare.InnerText = shdata.GetFileName(True) Then
                        Node.RemoveChild(shopNodespare)
                    End If
                Next
                Node.AppendChild(newShopList)
                filedata.Save(Application.StartupPath + "\config\persist.xml")


                If RestoreShop = True Then
                    Me.buttonOpen_Click(Nothing, Nothing)
                End If
                Me.buttonOpen.Enabled = True
                Me.buttonDelete.Enabled = True
                Me.buttonEdit.Enabled = True
            End If
        End If
    End Sub

    Private Sub ButtonNew2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNew2.Click
        buttonCreate_Click(Nothing, Nothing)
    End Sub

    Private Sub ButtonNewFromCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNewFromCSV.Click
        Me.ButtonCreateCSV_Click(Nothing, Nothing)
    End Sub

    Private Sub ButtonOpen2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen2.Click
        buttonOpen_Click(Nothing, Nothing)
    End Sub

    Private Sub ButtonEdit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit2.Click
        buttonEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub buttonDelete2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonDelete2.Click
        buttonDelete_Click(Nothing, Nothing)
    End Sub

    Private Sub buttonClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()
    End Sub

    Private Sub checkRestoreShop2_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles checkRestoreShop2.CheckedChanged
        checkRestoreShop.Checked = sender.checked

    End Sub

    Private Sub ButtonItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem13.Click
        Me.Close()
    End Sub

    Public Sub UpdateLang()

        Sf4Reflection.SetText(buttonClose, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(buttonCreate, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(ButtonCreateCSV, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(buttonDelete, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(buttonDelete2, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(buttonEdit, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(ButtonEdit2, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(ButtonItem13, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(ButtonNew2, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(ButtonNewFromCSV, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(buttonOpen, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(ButtonOpen2, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(checkExpandShop, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(checkExpandShop2, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(checkRestoreShop, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(checkRestoreShop2, "Text", "Fred", "Selector")
        Sf4Reflection.SetText(Me, "Text", "Fred", "Selector")


    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.RibbonControl1.QatLayout = "0,ButtonNew2,ButtonOpen2,ButtonEdit2,ButtonDelete2"
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub checkExpandShop_CheckedChanged1(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles checkExpandShop.CheckedChanged
        Call checkExpandShop_CheckedChanged(sender, e)
        checkExpandShop2.Checked = sender.checked
    End Sub

    Private Sub checkExpandShop2_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles checkExpandShop2.CheckedChanged
        checkExpandShop.Checked = sender.checked
    End Sub

    Private Sub BtnDropShop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDropShop.Click
        Me.CreateShop(True, True)
    End Sub

  
    Private Sub ButtonFromArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFromArchive.Click
        If OFDSF4.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.ImportArchive(OFDSF4.FileName)
        End If
    End Sub

    Private Sub ImportArchive(ByVal _filename As String)
        Dim waitForm As New LorraVik.Dialogs.InfoForm("Extracting", "Please Wait", Me)
        waitForm.Show()
        Application.DoEvents()

        Dim entryFileName As String
        Dim zip As New ZipFile(_filename)
        Dim entries As List(Of ZipEntry) = zip.Entries
        Dim entry As ZipEntry
        Dim start As Integer
        If entries Is Nothing Then entries = New List(Of ZipEntry)
        entryFileName = ""
        Dim shopFilePath As String = ""
        Dim shopFound As Boolean = False
        For Each entry In entries
            start = entry.Name.LastIndexOf("\")
            entry.Name.Substring(0, Math.Max(start, 0))
            entryFileName = entry.Name.Substring(start + 1)


            If entryFileName.StartsWith("sh") And entryFileName.EndsWith(".xml") Then
                'shop
                shopFilePath = entry.Name
                shopFound = True
                Exit For
            End If
        Next

        If shopFound = True Then
            'ok - dump
            zip.ExtractAll("")
            Dim shopFragment As XmlDocumentFragment
            Dim persistDoc As XmlDocument = New XmlDocument
            persistDoc.Load(Application.StartupPath + "\config\persist.xml")
            shopFragment = persistDoc.CreateDocumentFragment
            shopFragment.InnerXml = "<shop>" & shopFilePath & "</shop>"

            Dim parentNode As XmlNode = persistDoc.SelectSingleNode("/persist/shops")

            For Each shopNodeb As XmlNode In parentNode.ChildNodes

                If shopNodeb.InnerText = shopFilePath Then

                    parentNode.RemoveChild(shopNodeb)

                End If

            Next
            parentNode.AppendChild(shopFragment)
            persistDoc.Save(Application.StartupPath + "\config\persist.xml")
        Else
            'fail
            SFASK.AskQuestion("File does not contain a shop", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
        Me.LoadShops()
        waitForm.Close()
        waitForm = Nothing
    End Sub
End Class
