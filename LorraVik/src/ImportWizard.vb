' Moves shop products or categories between their XML files and a CSV file, in either direction.
' Setup picks one of four modes and fills ListViewItemToImport with the fields for that kind of
' item. ReGenList then copies the checked fields into list_option_items, where the user can
' reorder them; that list fixes the CSV column order for both reading and writing. On finish,
' import reads each record, loads or creates the item named by column 0 and sets one property per
' column. Export walks the category tree from the shop's top categories and writes one quoted line
' per item. The steps share state through isProduct, _Import and the contents of
' list_option_items.
Imports PelradexLibrary.Collections
Imports PelradexLibrary.Csv
Imports PelradexLibrary
Imports LorraVik.Classes

Public Class ImportWizard
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    Private _type As String = "Product"
    Private _listcount As Integer = 0
    ''' <summary>
    ''' True for the two import modes; it decides whether buttonFileName opens an open or a save
    ''' dialog and which routine the finish button runs.
    ''' </summary>
    Private _Import As Boolean = True
    ''' <summary>
    ''' Set by Setup; it selects the product or category field set and, during export, whether
    ''' ProcessCategory collects product rows or category rows.
    ''' </summary>
    Private isProduct As Boolean = False

    ''' <summary>
    ''' Both arrow buttons do nothing when no row is selected, so MoveListViewItem can always read
    ''' SelectedItems(0).
    ''' </summary>
    Private Sub OptionUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionUp.Click
        If list_option_items.SelectedItems.Count > 0 Then
            MoveListViewItem(list_option_items, True)
        End If

    End Sub

    Private Sub OptionDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionDown.Click
        If list_option_items.SelectedItems.Count > 0 Then
            MoveListViewItem(list_option_items, False)
        End If
    End Sub

    ''' <summary>
    ''' Rows are never removed or reinserted; the selected row's text and Tag are swapped with its
    ''' neighbour's. Because GetAttributeName and the export both read Tag by position, the CSV
    ''' column order follows at once. The selection is then set on the neighbour so the moved field
    ''' stays highlighted. For example, with "ID","Name","Price" and "Name" selected, moving up
    ''' gives "Name","ID","Price" with index 0 selected.
    ''' </summary>
    Private Sub MoveListViewItem(ByRef lv As ListView, ByVal moveUp As Boolean)
        Dim SwapString As String
        Dim selectedIndex As Integer
        With lv
            selectedIndex = .SelectedItems(0).Index

            If moveUp Then
                ' The first row cannot move up, and the matching check below stops the last row
                ' from moving down, so the index never goes outside the list.
                If selectedIndex = 0 Then
                    Exit Sub
                End If

                ' The loop count comes from the selected row's sub-items and is also used on the
                ' neighbour. Rows built by ReGenList carry only their text, so this is a single
                ' pass.
                For i As Integer = 0 To .Items(selectedIndex).SubItems.Count - 1
                    SwapString = .Items(selectedIndex - 1).SubItems(i).Text
                    .Items(selectedIndex - 1).SubItems(i).Text = .Items(selectedIndex).SubItems(i).Text
                    .Items(selectedIndex).SubItems(i).Text = SwapString
                Next
                ' The Tag holds the getter or property name, so it must travel with the caption or
                ' the column would be read or written with the wrong field.
                Dim SwapTag As Object = .Items(selectedIndex - 1).Tag
                .Items(selectedIndex - 1).Tag = .Items(selectedIndex).Tag
                .Items(selectedIndex).Tag = SwapTag
                .Items((selectedIndex - 1)).Selected = True
                .Refresh()
                .Focus()
            Else

                If selectedIndex = .Items.Count - 1 Then
                    Exit Sub
                End If

                For i As Integer = 0 To .Items(selectedIndex).SubItems.Count - 1
                    SwapString = .Items(selectedIndex + 1).SubItems(i).Text
                    .Items(selectedIndex + 1).SubItems(i).Text = .Items(selectedIndex).SubItems(i).Text
                    .Items(selectedIndex).SubItems(i).Text = SwapString
                Next
                Dim SwapTag As Object = .Items(selectedIndex + 1).Tag
                .Items(selectedIndex + 1).Tag = .Items(selectedIndex).Tag
                .Items(selectedIndex).Tag = SwapTag
                .Items((selectedIndex + 1)).Selected = True
                .Refresh()
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The option string chooses one of four modes; any other value exits before any list is
    ''' filled, which leaves both lists empty. The export modes rename the finish button and hide
    ''' the update checkbox. Calling Setup again appends a second set of rows to
    ''' ListViewItemToImport.
    ''' </summary>
    Public Sub Setup(ByVal _option As String)
        Select Case _option
            Case "PRODIMP"
                isProduct = True
                _Import = True
            Case "CATIMP"
                isProduct = False
                _Import = True
            Case "PRODEXP"
                isProduct = True
                _Import = False
                Wizard1.FinishButtonText = "Export"
                Chk_Updateexisting.Visible = False
            Case "CATEXP"
                isProduct = False
                _Import = False
                Wizard1.FinishButtonText = "Export"
                Chk_Updateexisting.Visible = False
            Case Else
                Exit Sub

        End Select

        If isProduct = True Then
            If _option = "PRODIMP" Then
                Label1.Text = "Welcome to the Product Import Wizard"
            Else
                Label1.Text = "Welcome to the Product Export Wizard"
            End If


            ' The three-argument calls mark required fields, which AddItemtoList paints red. For
            ' products these are ID, Name and CategoryID; for categories they are ID, ParentID,
            ' Name and Description.
            AddItemtoList("ID", True, "GetUniqueID")
            AddItemtoList("Name", True, "GetName")
            AddItemtoList("CategoryID", True, "GetExportCategories")
            AddItemtoList("Price", "GetPrice")
            AddItemtoList("Default Quantity", "GetDefaultQauntity")
            AddItemtoList("Summary Description", "GetDescriptionCaption")
            AddItemtoList("Detailed Description", "GetDescription")
            AddItemtoList("Meta Title", "GetMetatitle")
            AddItemtoList("Meta Description", "GetMetadescription")
            AddItemtoList("Meta Keywords", "GetKeywords")
            AddItemtoList("Tax Exempt", "GetTaxExempt")
            AddItemtoList("Tax Code", "GetTaxRateName")
            AddItemtoList("Apply Shipping", "GetShippingApply")
            AddItemtoList("Price Adjustment", "GetShippingPriceAdjustment")
            AddItemtoList("Weight", "GetShippingPerWeight")
            AddItemtoList("Out Of Stock", "GetOutOfStock")
            AddItemtoList("Out Of Stock Message", "GetOutOfStockCaption")
            AddItemtoList("Image", "GetImage")
            AddItemtoList("Thumb Aspect", "GetThumbAspect")
            AddItemtoList("Thumb Height", "GetThumbX")
            AddItemtoList("Thumb Width", "GetThumbY")
            AddItemtoList("Alternative Text", "GetImageAltText")
            AddItemtoList("HotSpot1", "GetHotspot1")
            AddItemtoList("HotSpot2", "GetHotspot2")
            AddItemtoList("HotSpot3", "GetHotspot3")
            AddItemtoList("Product Style", "AltIncFile")
            AddItemtoList("Category Style", "AltIncCATFile")
            AddItemtoList("Category Class", "AltIncCATClass")

        Else
            If _option = "CATIMP" Then
                Label1.Text = "Welcome to the Category Import Wizard"
            Else
                Label1.Text = "Welcome to the Category Export Wizard"
            End If


            AddItemtoList("ID", True, "IEID")
            AddItemtoList("ParentID", True, "ParentFile")
            AddItemtoList("Name", True, "IEName")
            AddItemtoList("Description", True, "IEDescription")
            AddItemtoList("Meta Title", "IEMetaTitle")
            AddItemtoList("Meta Description", "IEMetadescription")
            AddItemtoList("Meta Keywords", "IEKeywords")
            AddItemtoList("HotSpot1", "IEHotspot1")
            AddItemtoList("HotSpot2", "IEHotspot2")
            AddItemtoList("Alt Inc File", "AltIncFile")
            AddItemtoList("Exclude", "IEActive")
        End If


        ' The thirty user string, number and flag fields are added for both products and
        ' categories, after the kind-specific fields, using tags that both AddEPS and AddECS
        ' recognise.
        AddItemtoList("User Key 1", "UserString1")
        AddItemtoList("User Key 2", "UserString2")
        AddItemtoList("User Key 3", "UserString3")
        AddItemtoList("User Key 4", "UserString4")
        AddItemtoList("User Key 5", "UserString5")
        AddItemtoList("User Key 6", "UserString6")
        AddItemtoList("User Key 7", "UserString7")
        AddItemtoList("User Key 8", "UserString8")
        AddItemtoList("User Key 9", "UserString9")
        AddItemtoList("User Key 10", "UserString10")

        AddItemtoList("User Number 1", "UserNumber1")
        AddItemtoList("User Number 2", "UserNumber2")
        AddItemtoList("User Number 3", "UserNumber3")
        AddItemtoList("User Number 4", "UserNumber4")
        AddItemtoList("User Number 5", "UserNumber5")
        AddItemtoList("User Number 6", "UserNumber6")
        AddItemtoList("User Number 7", "UserNumber7")
        AddItemtoList("User Number 8", "UserNumber8")
        AddItemtoList("User Number 9", "UserNumber9")
        AddItemtoList("User Number 10", "UserNumber10")

        AddItemtoList("User Flag 1", "UserFlag1")
        AddItemtoList("User Flag 2", "UserFlag2")
        AddItemtoList("User Flag 3", "UserFlag3")
        AddItemtoList("User Flag 4", "UserFlag4")
        AddItemtoList("User Flag 5", "UserFlag5")
        AddItemtoList("User Flag 6", "UserFlag6")
        AddItemtoList("User Flag 7", "UserFlag7")
        AddItemtoList("User Flag 8", "UserFlag8")
        AddItemtoList("User Flag 9", "UserFlag9")
        AddItemtoList("User Flag 10", "UserFlag10")


        ' Every row has been left checked, so this first pass copies all fields into
        ' list_option_items in the order they were added above.
        ReGenList()


    End Sub

    ''' <summary>
    ''' _checked only decides the red colour that marks a required field. The row is checked
    ''' afterwards regardless, so every field starts selected. The Tag keeps the getter or property
    ''' name that export switches on and import turns into a setter name.
    ''' </summary>
    Public Sub AddItemtoList(ByVal _ItemName As String, ByVal _checked As Boolean, ByVal _FunctionName As String)
        Dim newItem As ListViewItem
        newItem = ListViewItemToImport.Items.Add(_ItemName)
        newItem.Checked = _checked
        newItem.Tag = _FunctionName
        If newItem.Checked Then
            newItem.ForeColor = Color.Red
        End If
        newItem.Checked = True
    End Sub

    ''' <summary>
    ''' Maps CSV column _index to the entry at that position in list_option_items: the chosen fields
    ''' in the chosen order, as the export writes them. A "Get" prefix becomes "Set", so "GetName" gives
    ''' "SetName". Tags without that prefix, such as "UserString1", are returned unchanged. An index
    ''' past the last field throws.
    ''' </summary>
    Public Function GetAttributeName(ByVal _index As Integer) As String
        Dim _attribute As String
        _attribute = list_option_items.Items(_index).Tag.ToString
        If _attribute.StartsWith("Get") Then
            _attribute = "Set" & _attribute.Substring(3)
        End If
        Return _attribute

    End Function

    ''' <summary>
    ''' The two-argument form marks an optional field: it passes False, so the row keeps its normal
    ''' colour, but it still ends up checked.
    ''' </summary>
    Public Sub AddItemtoList(ByVal _ItemName As String, ByVal _FunctionName As String)
        AddItemtoList(_ItemName, False, _FunctionName)
    End Sub

    ''' <summary>
    ''' Syncs list_option_items with the checks in ListViewItemToImport, matching rows by caption
    ''' text. Rows that are already present keep their position, so an order the user set survives.
    ''' A newly checked field is appended at the end, and an unchecked one is removed wherever it
    ''' sits. For example, unchecking "Price" and rechecking it moves Price to the last column.
    ''' </summary>
    Private Sub ReGenList()
        Dim field As ListViewItem
        Dim orderedRow As ListViewItem
        Dim staleRow As ListViewItem
        For Each field In ListViewItemToImport.Items
            If field.Checked Then
                orderedRow = list_option_items.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(x) x.Text = field.Text)
                If orderedRow Is Nothing Then
                    Dim _tempItem As New ListViewItem(field.Text)
                    _tempItem.Tag = field.Tag

                    list_option_items.Items.Add(_tempItem)
                End If
            Else
                staleRow = list_option_items.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(x) x.Text = field.Text)
                If staleRow IsNot Nothing Then
                    list_option_items.Items.Remove(staleRow)
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' A cancelled dialog leaves Text_Filename unchanged.
    ''' </summary>
    Private Sub buttonFileName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonFileName.Click
        If _Import Then
            If OFD1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Text_Filename.Text = OFD1.FileName
            End If
        Else
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Text_Filename.Text = SaveFileDialog1.FileName
            End If

        End If
    End Sub

    Private Sub Wizard1_WizardPageChanging(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.WizardCancelPageChangeEventArgs) Handles Wizard1.WizardPageChanging
        ' The field order list is rebuilt only when moving forward from the field selection page
        ' to the ordering page. Moving back keeps list_option_items as it is until the next
        ' forward step.
        If e.OldPage Is WizardPage2 And e.NewPage Is WizardPage3 Then
            ReGenList()
        End If
    End Sub

    Private Sub Wizard1_FinishButtonClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Wizard1.FinishButtonClick
        ' An empty file name turns the box red and returns without running anything, so the form
        ' stays open. A later valid attempt resets the colour.
        If Text_Filename.Text = "" Then
            Text_Filename.BackColor = Color.Red
            Exit Sub
        Else
            Text_Filename.BackColor = Color.White
        End If
        Dim result As Boolean = False
        If isProduct Then
            If _Import Then
                result = ImportProduct()
            Else
                result = ExportProduct()
            End If
        Else
            If _Import Then
                result = ImportCategories()
            Else
                result = ExportCategories()
            End If
        End If
        ' DialogResult is set only on success, which closes the form when it was shown with
        ' ShowDialog. A False result leaves the wizard open so another file name can be tried.
        If result Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Columns are matched to properties purely by position through GetAttributeName, so the file
    ''' must use the current order of list_option_items. The reader is told False for its second
    ''' argument, and every record read is handled as a data row. There is no Try here, so an
    ''' exception from the reader, a setter or a save propagates out of the finish handler;
    ''' otherwise the method returns True.
    ''' </summary>
    Private Function ImportProduct() As Boolean
        Dim Result As Boolean
        Dim thisProduct As ProductData
        Result = False

        Dim _cw As CsvReader
        Dim _fieldcount As Integer

        _cw = New CsvReader(New IO.StreamReader(Text_Filename.Text), False)
        ' FieldCount is read once, before any record, and every record is then processed with that
        ' many columns.
        _fieldcount = _cw.FieldCount
        Dim filekey As String = ""

        While _cw.ReadNextRecord
            ' The key is lowercased so it matches the lowercase file names the create calls below
            ' build. A key that resolves outside the shop folder makes the whole row be skipped.
            filekey = _cw.Item(0).ToLower
            If filekey <> "" Then
                If Not IsKeyInShopFolder(filekey) Then
                    Continue While
                End If
                thisProduct = GoProducts.GetProduct(GoApplication.ShopData.GetFilePath & filekey & ".xml")
            Else
                ' A new product takes its name from column 1 and its category key from column 2 ("caaa001;").
                ' The category key is checked against the shop folder before anything is created.
                If Not IsKeyInShopFolder(_cw.Item(2).Split(";"c)(0)) Then
                    Continue While
                End If
                Dim _filekeyPath As String = GoApplication.ShopData.GetFilePath()
                Dim _newFilekey As String = GoApplication.ShopData.GetNextProductKey & ".xml"
                ProductData.Create(_filekeyPath & _newFilekey, _cw.Item(1), _filekeyPath & _cw.Item(2).Split(";"c)(0).ToLower & ".xml")
                ' As CreateCategory does: the parent is read again from its file, now listing the new item.
                GoCategories.DestroyConnection(_filekeyPath & _cw.Item(2).Split(";"c)(0).ToLower & ".xml")
                thisProduct = GoProducts.GetProduct(GoApplication.ShopData.GetFilePath & "\" & _newFilekey)
            End If
            ' Every column is applied, column 0 included, through the setter name that
            ' GetAttributeName derives. For example, with order ID, Name, CategoryID, column 1
            ' goes to SetName. The raw CSV text is passed as the value in each case.
            For i As Integer = 0 To _fieldcount - 1
                SetAttributeValue(thisProduct, GetAttributeName(i), _cw.Item(i))
            Next
            thisProduct.Save()
            GoProducts.DestroyConnection(GoApplication.ShopData.GetFilePath & "\" & filekey & ".xml")
        End While

        GoApplication.RepopulateShopTree()
        Result = True
        Return Result

    End Function

    ''' <summary>
    ''' Properties are set by name through Sf4Reflection, so a name that GetAttributeName produces
    ''' must match a settable member of ProductData or CategoryData.
    ''' </summary>
    Public Sub SetAttributeValue(ByVal _class As Object, ByVal _attributename As String, ByVal _value As Object)
        Sf4Reflection.SetProperty(_class, _attributename, _value)
    End Sub

    ''' <summary>
    ''' Accepts a key only if shop folder plus key plus ".xml", fully resolved, still starts with
    ''' the resolved folder path, compared without regard to case. The base gets exactly one
    ''' trailing separator, so a sibling folder whose name merely begins with the shop folder's name
    ''' does not match. With base C:\shop\, "caaa001" resolves to C:\shop\caaa001.xml and passes,
    ''' while "..\x" resolves to C:\x.xml and fails. An empty folder setting stands for the current
    ''' directory, and any exception from path handling returns False.
    ''' </summary>
    Private Function IsKeyInShopFolder(ByVal _key As String) As Boolean
        Try
            Dim _folder As String = GoApplication.ShopData.GetFilePath()
            Dim _base As String = IO.Path.GetFullPath(If(_folder = "", ".", _folder)).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
            Dim _full As String = IO.Path.GetFullPath(_base & _key & ".xml")
            Return _full.StartsWith(_base, StringComparison.OrdinalIgnoreCase)
        Catch _exception As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike product import, a key in column 0 that yields no loaded category creates a new
    ''' category under that same key instead of drawing a new one. An empty key takes
    ''' GetNextCategoryKey. Column 1 holds the parent and column 2 holds the name passed to Create.
    ''' As with products, the method returns True unless an exception propagates.
    ''' </summary>
    Private Function ImportCategories() As Boolean
        Dim Result As Boolean
        Dim thisCategory As CategoryData
        Result = False

        Dim _cw As CsvReader
        Dim _fieldcount As Integer

        _cw = New CsvReader(New IO.StreamReader(Text_Filename.Text), False)
        _fieldcount = _cw.FieldCount
        Dim filekey As String = ""
        thisCategory = Nothing
        While _cw.ReadNextRecord
            ' Reset on every record so that a category loaded for the previous row is not reused
            ' when this row's key is empty.
            thisCategory = Nothing
            filekey = _cw.Item(0).ToLower
            If filekey <> "" Then
                If Not IsKeyInShopFolder(filekey) Then
                    Continue While
                End If
                thisCategory = GoCategories.GetCategory(GoApplication.ShopData.GetFilePath & filekey & ".xml")
            End If
            If thisCategory Is Nothing Then
                Dim _filekeyPath As String = GoApplication.ShopData.GetFilePath()
                Dim _Filekey As String
                If filekey <> "" Then
                    _Filekey = filekey & ".xml"
                Else
                    _Filekey = GoApplication.ShopData.GetNextCategoryKey & ".xml"
                End If
                ' An empty parent, or one starting with "SH" in any case, makes the category top
                ' level: it is created under the key held in the shop root node's Tag and
                ' registered in the shop's category list. Register uses the key without ".xml", so
                ' "caaa002.xml" is stored as "caaa002".
                If _cw.Item(1) = "" Or _cw.Item(1).ToUpper.StartsWith("SH") Then
                    CategoryData.Create(CStr(GoApplication.ShopRootNode.Tag), _filekeyPath & _Filekey, _cw.Item(2))
                    GoApplication.ShopData.AddCategory(_Filekey.Replace(".xml", ""))
                Else
                    ' A child category needs a parent key that stays inside the shop folder;
                    ' otherwise the row is skipped before anything is created. After creation the
                    ' parent's connection is dropped so it is read again with the new child.
                    If Not IsKeyInShopFolder(_cw.Item(1)) Then
                        Continue While
                    End If
                    CategoryData.Create(_filekeyPath & _cw.Item(1).ToLower & ".xml", _filekeyPath & _Filekey, _cw.Item(2))
                    GoCategories.DestroyConnection(_filekeyPath & _cw.Item(1).ToLower & ".xml")
                End If
                thisCategory = GoCategories.GetCategory(GoApplication.ShopData.GetFilePath & "\" & _Filekey)
            End If
            ' This is the same positional mapping as product import, so the category layout of
            ' list_option_items must match the file's columns.
            For i As Integer = 0 To _fieldcount - 1
                SetAttributeValue(thisCategory, GetAttributeName(i), _cw.Item(i))
            Next
            thisCategory.Save()
            GoCategories.DestroyConnection(GoApplication.ShopData.GetFilePath & "\" & filekey & ".xml")
        End While

        GoApplication.RepopulateShopTree()
        Return True

    End Function

    Private Sub CorrectFile(ByVal _csvfile As String)
        Dim sReader As IO.StreamReader
        Dim sWriter As IO.StreamWriter
        Dim _input As String
        sReader = New IO.StreamReader(_csvfile)
        _input = sReader.ReadToEnd
        sReader.Close()
        _input = _input.Replace(vbCrLf, "#SF3.CR#")
        _input = _input.Replace(Chr(13), "#SF4.C13#")
        _input = _input.Replace(Chr(10), "#SF4.C10#")
        _input = _input.Replace("#SF3.CR#", vbCrLf)

        sWriter = IO.File.CreateText(_csvfile)
        sWriter.Write(_input)
        sWriter.Close()

    End Sub

    ''' <summary>
    ''' Product and category export share the same walk. The isProduct flag decides, inside
    ''' ProcessCategory, which kind of row is produced.
    ''' </summary>
    Private Function ExportProduct() As Boolean
        ' A new KeyedList is filled from the whole shop tree and written in one pass. WriteFile's
        ' result becomes the finish result.
        Dim _ExportList As KeyedList
        _ExportList = New KeyedList
        ExportShop(_ExportList)
        Return WriteFile(_ExportList)
    End Function

    Private Function ExportCategories() As Boolean
        Dim _ExportList As KeyedList
        _ExportList = New KeyedList
        ExportShop(_ExportList)
        Return WriteFile(_ExportList)
    End Function

    ''' <summary>
    ''' The walk starts from the shop's top-level category keys; ProcessCategory descends from
    ''' there.
    ''' </summary>
    Private Sub ExportShop(ByRef _export As KeyedList)
        Dim _filename As String
        For Each _filename In GoApplication.ShopData.GetCategories
            ProcessCategory(_filename, _export)
        Next
    End Sub

    ''' <summary>
    ''' The walk is depth-first, and each category's subcategories are handled before its own
    ''' products or row. A category file that does not load yields nothing, and neither do any
    ''' categories below it.
    ''' </summary>
    Private Sub ProcessCategory(ByVal _Filename As String, ByRef _export As KeyedList)
        Dim _path As String
        _path = GoApplication.ShopData.GetFilePath & _Filename & ".xml"
        Dim _category As CategoryData
        _category = GoCategories.GetCategory(_path)
        If _category IsNot Nothing Then
            For Each _SubCategoryFile As String In _category.GetCategories()
                ProcessCategory(_SubCategoryFile, _export)
            Next
            If isProduct Then
                For Each _productfilename As String In _category.GetProducts
                    ' A product listed in several categories is exported once, under its file name
                    ' as key, because later sightings find the key already present.
                    If Not _export.Contains(_productfilename) Then
                        AddProduct(_productfilename, _export)
                    End If
                Next
            Else
                AddCategory(_category, _export)

            End If

        End If
    End Sub

    ''' <summary>
    ''' A product whose file does not load is left out without any error.
    ''' </summary>
    Private Sub AddProduct(ByVal _filename As String, ByRef _export As KeyedList)
        Dim _prodfilepath As String
        Dim thisProduct As ProductData
        _prodfilepath = GoApplication.ShopData.GetFilePath & _filename & ".xml"
        thisProduct = GoProducts.GetProduct(_prodfilepath)
        If thisProduct IsNot Nothing Then
            _export.Add(_filename, ExportProductString(thisProduct))

        End If
    End Sub

    Private Sub AddCategory(ByVal _category As CategoryData, ByRef _export As KeyedList)
        ' Category rows are keyed by GetFileName(False), and a category can appear in the walk
        ' only where its parent lists it.
        _export.Add(_category.GetFileName(False), ExportCategoryString(_category))
    End Sub

    ''' <summary>
    ''' Values are appended in the current order of list_option_items, which is the same order
    ''' GetAttributeName uses on import, so an exported file can be read back with an unchanged
    ''' list.
    ''' </summary>
    Private Function ExportProductString(ByVal _prod As ProductData) As String
        Dim _EPS As String = ""
        For Each _item As ListViewItem In list_option_items.Items
            AddEPS(_prod, CStr(_item.Tag), _EPS)
        Next

        Return _EPS
    End Function

    ''' <summary>
    ''' Maps each tag to the matching ProductData getter or property and converts non-string results
    ''' with CStr. A tag with no case adds nothing, so no column is written for it.
    ''' </summary>
    Private Sub AddEPS(ByVal _prod As ProductData, ByVal _functionname As String, ByRef _EPS As String)
        Dim _value As String = ""
        Select Case _functionname
            Case "GetUniqueID"
                _value = _prod.GetUniqueID()
            Case "GetName"
                _value = _prod.GetName()
            Case "GetExportCategories"
                _value = _prod.GetExportCategories()
            Case "GetPrice"
                _value = CStr(_prod.GetPrice())
            Case "GetDefaultQauntity"
                _value = CStr(_prod.GetDefaultQauntity())
            Case "GetDescriptionCaption"
                _value = _prod.GetDescriptionCaption()
            Case "GetDescription"
                _value = _prod.GetDescription()
            Case "GetMetatitle"
                _value = _prod.GetMetatitle()
            Case "GetMetadescription"
                _value = _prod.GetMetadescription()
            Case "GetKeywords"
                _value = _prod.GetKeywords()
            Case "GetTaxExempt"
                _value = CStr(_prod.GetTaxExempt())
            Case "GetTaxRateName"
                _value = _prod.GetTaxRateName()
            Case "GetShippingApply"
                _value = CStr(_prod.GetShippingApply())
            Case "GetShippingPriceAdjustment"
                _value = CStr(_prod.GetShippingPriceAdjustment())
            Case "GetShippingPerWeight"
                _value = _prod.GetShippingPerWeight()
            Case "GetOutOfStock"
                _value = CStr(_prod.GetOutOfStock())
            Case "GetOutOfStockCaption"
                _value = _prod.GetOutOfStockCaption()
            Case "GetImage"
                _value = _prod.GetImage()
            Case "GetThumbAspect"
                _value = _prod.GetThumbAspect()
            Case "GetThumbX"
                _value = CStr(_prod.GetThumbX())
            Case "GetThumbY"
                _value = CStr(_prod.GetThumbY())
            Case "GetImageAltText"
                _value = _prod.GetImageAltText()
            Case "GetHotspot1"
                _value = _prod.GetHotspot1()
            Case "GetHotspot2"
                _value = _prod.GetHotspot2()
            Case "GetHotspot3"
                _value = _prod.GetHotspot3()
            Case "AltIncFile"
                _value = _prod.AltIncFile
            Case "AltIncCATFile"
                _value = _prod.AltIncCATFile
            Case "AltIncCATClass"
                _value = _prod.AltIncCATClass
            Case "UserString1"
                _value = _prod.UserString1
            Case "UserString2"
                _value = _prod.UserString2
            Case "UserString3"
                _value = _prod.UserString3
            Case "UserString4"
                _value = _prod.UserString4
            Case "UserString5"
                _value = _prod.UserString5
            Case "UserString6"
                _value = _prod.UserString6
            Case "UserString7"
                _value = _prod.UserString7
            Case "UserString8"
                _value = _prod.UserString8
            Case "UserString9"
                _value = _prod.UserString9
            Case "UserString10"
                _value = _prod.UserString10
            Case "UserNumber1"
                _value = CStr(_prod.UserNumber1)
            Case "UserNumber2"
                _value = CStr(_prod.UserNumber2)
            Case "UserNumber3"
                _value = CStr(_prod.UserNumber3)
            Case "UserNumber4"
                _value = CStr(_prod.UserNumber4)
            Case "UserNumber5"
                _value = CStr(_prod.UserNumber5)
            Case "UserNumber6"
                _value = CStr(_prod.UserNumber6)
            Case "UserNumber7"
                _value = CStr(_prod.UserNumber7)
            Case "UserNumber8"
                _value = CStr(_prod.UserNumber8)
            Case "UserNumber9"
                _value = CStr(_prod.UserNumber9)
            Case "UserNumber10"
                _value = CStr(_prod.UserNumber10)
            Case "UserFlag1"
                _value = CStr(_prod.UserFlag1)
            Case "UserFlag2"
                _value = CStr(_prod.UserFlag2)
            Case "UserFlag3"
                _value = CStr(_prod.UserFlag3)
            Case "UserFlag4"
                _value = CStr(_prod.UserFlag4)
            Case "UserFlag5"
                _value = CStr(_prod.UserFlag5)
            Case "UserFlag6"
                _value = CStr(_prod.UserFlag6)
            Case "UserFlag7"
                _value = CStr(_prod.UserFlag7)
            Case "UserFlag8"
                _value = CStr(_prod.UserFlag8)
            Case "UserFlag9"
                _value = CStr(_prod.UserFlag9)
            Case "UserFlag10"
                _value = CStr(_prod.UserFlag10)
            Case Else
                Exit Sub
        End Select
        _EPS = _EPS & Wrap(_value)
    End Sub

    ''' <summary>
    ''' Builds a category row the same way ExportProductString builds a product row, using the
    ''' current column order.
    ''' </summary>
    Private Function ExportCategoryString(ByVal _Cat As CategoryData) As String
        Dim _ECS As String = ""
        For Each _item As ListViewItem In list_option_items.Items
            AddECS(_Cat, CStr(_item.Tag), _ECS)
        Next

        Return _ECS
    End Function

    ''' <summary>
    ''' These are the category counterparts of AddEPS; a tag without a case writes no column.
    ''' </summary>
    Private Sub AddECS(ByVal _cat As CategoryData, ByVal _functionname As String, ByRef _ECS As String)
        Dim _value As String = ""
        Select Case _functionname
            Case "IEID"
                _value = _cat.GetUniqueID()
            Case "ParentFile"
                _value = _cat.ParentFile
            Case "IEDescription"
                _value = _cat.GetDescription()
            Case "IEName"
                _value = _cat.GetName()
            Case "IEMetaTitle"
                _value = _cat.GetMetaTitle()
            Case "IEMetadescription"
                _value = _cat.GetMetadescription()
            Case "IEKeywords"
                _value = _cat.GetKeywords()
            Case "IEHotspot1"
                _value = _cat.GetHotspot1()
            Case "IEHotspot2"
                _value = _cat.GetHotspot2()
            Case "AltIncFile"
                _value = _cat.AltIncFile
            Case "IEActive"
                _value = CStr(_cat.GetActive())
            Case "UserString1"
                _value = _cat.UserString1
            Case "UserString2"
                _value = _cat.UserString2
            Case "UserString3"
                _value = _cat.UserString3
            Case "UserString4"
                _value = _cat.UserString4
            Case "UserString5"
                _value = _cat.UserString5
            Case "UserString6"
                _value = _cat.UserString6
            Case "UserString7"
                _value = _cat.UserString7
            Case "UserString8"
                _value = _cat.UserString8
            Case "UserString9"
                _value = _cat.UserString9
            Case "UserString10"
                _value = _cat.UserString10
            Case "UserNumber1"
                _value = CStr(_cat.UserNumber1)
            Case "UserNumber2"
                _value = CStr(_cat.UserNumber2)
            Case "UserNumber3"
                _value = CStr(_cat.UserNumber3)
            Case "UserNumber4"
                _value = CStr(_cat.UserNumber4)
            Case "UserNumber5"
                _value = CStr(_cat.UserNumber5)
            Case "UserNumber6"
                _value = CStr(_cat.UserNumber6)
            Case "UserNumber7"
                _value = CStr(_cat.UserNumber7)
            Case "UserNumber8"
                _value = CStr(_cat.UserNumber8)
            Case "UserNumber9"
                _value = CStr(_cat.UserNumber9)
            Case "UserNumber10"
                _value = CStr(_cat.UserNumber10)
            Case "UserFlag1"
                _value = CStr(_cat.UserFlag1)
            Case "UserFlag2"
                _value = CStr(_cat.UserFlag2)
            Case "UserFlag3"
                _value = CStr(_cat.UserFlag3)
            Case "UserFlag4"
                _value = CStr(_cat.UserFlag4)
            Case "UserFlag5"
                _value = CStr(_cat.UserFlag5)
            Case "UserFlag6"
                _value = CStr(_cat.UserFlag6)
            Case "UserFlag7"
                _value = CStr(_cat.UserFlag7)
            Case "UserFlag8"
                _value = CStr(_cat.UserFlag8)
            Case "UserFlag9"
                _value = CStr(_cat.UserFlag9)
            Case "UserFlag10"
                _value = CStr(_cat.UserFlag10)
            Case Else
                Exit Sub
        End Select
        _ECS = _ECS & Wrap(_value)
    End Sub

    ''' <summary>
    ''' An existing file is deleted and rewritten from scratch. The string kept for each exported
    ''' item is written as one line. Any exception during deletion or writing returns False, which
    ''' keeps the wizard open.
    ''' </summary>
    Private Function WriteFile(ByVal _Export As KeyedList) As Boolean
        Dim _filename As String = Text_Filename.Text
        Dim _output As IO.StreamWriter
        Dim _datastring As String
        Try

            If IO.File.Exists(_filename) Then
                IO.File.Delete(_filename)
            End If
            _output = New IO.StreamWriter(_filename)
            For Each _datastring In _Export.Values
                ' Each value arrives as quoted text followed by a comma, so trimming only the
                ' trailing commas removes the last separator. For example, "A","B", becomes
                ' "A","B". A row with no columns is written as an empty line.
                _output.WriteLine(_datastring.TrimEnd(","c))
            Next
            _output.Close()
            Return True
        Catch _exception As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Quotes a value and appends the separator, so "abc" becomes "abc", followed by a comma. The
    ''' last comma of a row is trimmed by WriteFile.
    ''' </summary>
    Private Function Wrap(ByVal _string As String) As String
        Return """" & _string & ""","
    End Function

End Class
