' Builds a Windows Forms tree view of one shop from its XML files and provides shared helpers that
' read, edit and search those files. PopulateTreeView adds fixed layout-page nodes, reads the info
' pages from the shop file, then calls PopulateShopItems, which walks the categories through the
' recursive ProcessCategory. That walk fills the instance lists of category and product files and
' GoApplication.AllProducts, and shows progress on the info form. The section nodes and the log
' ListView are kept in shared fields so other code can reach them through the getters.
' PopulateTreeView must run before the item methods, because it stores the progress form they
' write to; SetLog must run before the two-argument LogEntry.
Imports PelradexLibrary.GlobalVariables
Imports PelradexLibrary.Abstraction
Imports PelradexLibrary.Forms
Imports LorraVik.ShopCostants
Imports LorraVik.Classes
Imports LorraVik.GlobalVariables
Imports LorraVik.Dialogs
Imports LorraVik.DataAccess
Imports LorraVik.Forms
Imports System.Xml
Imports System.Data.SqlClient
Imports LorraVik.Utility
Imports LorraVik.Language
Imports LorraVik.Responses
Imports System.IO
Imports System.Resources
Imports System.ComponentModel
Imports System.Threading

Namespace Classes
Public Class ShopHelper
	''' <summary>
	''' Shared target of the two-argument LogEntry; it stays Nothing until SetLog is called.
	''' </summary>
	Friend Shared log As ListView
	''' <summary>
	''' The three refTo fields are shared, so each new PopulateTreeView or PopulateShopItems call
	''' overwrites them for all instances; the getters below return them.
	''' </summary>
	Private Shared refToInfoNode As TreeNode
	Private Shared refToItemsNode As TreeNode
	Private Shared refToLayoutNode As TreeNode
	''' <summary>
	''' Distinct category and product file paths seen during the last PopulateShopItems run; each
	''' run replaces both lists, and the counting functions read them.
	''' </summary>
	Private listOfCats As ArrayList
	Private listOfProds As ArrayList
	''' <summary>
	''' Recursion depth of ProcessCategory, raised on entry and lowered on exit.
	''' </summary>
	Private myDepth As Integer
	Friend currentTreeView As New PelradexLibrary.CustomTreeView
	''' <summary>
	''' Set by PopulateTreeView; ProcessCategory and LoadInfoPages write progress to it and need it
	''' set first.
	''' </summary>
	Private progressInfoForm As LorraVik.Dialogs.InfoForm
	Private expandNode As Boolean
	Friend Shared PersistFile As String = GoApplication.StartupPath & "\config\persist.xml"
	Friend Shared searchNode As TreeNode = Nothing

	Friend Shared Sub SetLog(ByVal _log As ListView)
		log = _log
	End Sub

	''' <summary>
	''' Loads persist.xml and makes sure a /persist/help element exists, creating an empty one if
	''' needed. The file is saved on every call, and the helper opens whenever that element's text
	''' is empty, which is the case the first time. A /persist root must already exist, or the
	''' AppendChild call fails.
	''' </summary>
	Friend Shared Sub ShowHelp()
		Dim helpDocument As New XmlDocument
		helpDocument.Load(GoApplication.StartupPath & "\config\persist.xml")
		Dim helpNode As XmlNode = helpDocument.SelectSingleNode("/persist/help")

		If helpNode Is Nothing Then
			Dim tempNode As XmlNode = helpDocument.CreateElement("help")
			Dim parenttempNode As XmlNode = helpDocument.SelectSingleNode("/persist")
			parenttempNode.AppendChild(tempNode)
			helpNode = helpDocument.SelectSingleNode("/persist/help")
		End If

		Dim helpText As String = helpNode.InnerText
		helpDocument.Save(GoApplication.StartupPath & "\config\persist.xml")
		helpDocument = Nothing
		If helpText = "" Then
			GoApplication.OpenHelper(True)
		End If
	End Sub

	''' <summary>
	''' Adds a two-column row to the ListView given to SetLog and scrolls it into view, then
	''' refreshes the shop form.
	''' </summary>
	Friend Shared Sub LogEntry(ByVal _logEntry1 As String, ByVal _logEntry2 As String)
		Dim tempLog = New ListViewItem(_logEntry1)
		tempLog.SubItems.Add(_logEntry2)
		log.Items.Add(tempLog)
		log.Items.Item(log.Items.Count - 1).EnsureVisible()
		GoApplication.Shopform.ShopFormRefresh()
	End Sub

	Friend Shared Sub LogEntry(ByVal _logEntry As String)
		GoApplication.Shopform.AddLogEntry(_logEntry)
		GoApplication.Shopform.ShopFormRefresh()
	End Sub

	Private Sub ProcessNumOfProducts(ByVal _tn As TreeNode, ByVal _numOfProds As Int32)
	End Sub

	''' <summary>
	''' Pads or cuts the text to two decimals using the current culture's separator, with no
	''' rounding. With "." as separator, "12" gives "12.00", "12.5" gives "12.50" and "12.345" gives
	''' "12.34". When there are two or more separators the upper bound is above 1, so only the text
	''' before the first one is returned.
	''' </summary>
	Friend Shared Function Decimalise2Places(ByVal _in As String) As String
		Dim decimalseparator As String = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
		Dim tempString As New System.Text.StringBuilder
		If _in.IndexOf(decimalseparator) = -1 Then
			Return _in & decimalseparator & "00"
		Else
			Dim tempArr As String() = _in.Split(Convert.ToChar(decimalseparator))
			' The array from Split always starts at index 0, so the whole part is always appended.
			If tempArr.GetLowerBound(0) = 0 Then
				tempString.Append(tempArr(0))
			End If
			If tempArr.GetUpperBound(0) = 1 Then
				tempString.Append(decimalseparator)
				' PadRight turns "5" into "50" first, so Substring(0, 2) never runs past the end.
				tempArr(1) = tempArr(1).PadRight(2, "0"c)
				tempString.Append(tempArr(1).Substring(0, 2))
			End If
			Return tempString.ToString()
		End If
	End Function

	''' <summary>
	''' Same steps as the overload above, but the input is split on the culture's separator while
	''' the output always uses ".". With a "," culture, "12,5" gives "12.50" and "7" gives "7.00".
	''' </summary>
	Friend Shared Function Decimalise2Places(ByVal _in As String, ByVal _jsdefault As Boolean) As String
		Dim jsDecimalSeparator As String = "."
		Dim decimalseparator As String = Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
		Dim tempString As New System.Text.StringBuilder
		If _in.IndexOf(decimalseparator) = -1 Then
			Return _in & jsDecimalSeparator & "00"
		Else
			Dim tempArr As String() = _in.Split(Convert.ToChar(decimalseparator))
			If tempArr.GetLowerBound(0) = 0 Then
				tempString.Append(tempArr(0))
			End If
			If tempArr.GetUpperBound(0) = 1 Then
				tempString.Append(jsDecimalSeparator)
				tempArr(1) = tempArr(1).PadRight(2, "0"c)
				tempString.Append(tempArr(1).Substring(0, 2))
			End If
			Return tempString.ToString()
		End If

	End Function

	Friend Function GetTreeView() As PelradexLibrary.CustomTreeView
		Return currentTreeView
	End Function

	''' <summary>
	''' Rebuilds the tree in place: it clears the tree, adds one shop root holding the layout, info
	''' and item sections, and returns the same tree object. The shop root is also stored in
	''' GoApplication.ShopRootNode.
	''' </summary>
	Friend Function PopulateTreeView(ByVal _inTree As PelradexLibrary.CustomTreeView, ByVal _shopData As ShopData, ByRef _infoForm As LorraVik.Dialogs.InfoForm, ByVal _expandNode As Boolean, ByVal _infoPages As ArrayList) As PelradexLibrary.CustomTreeView

		progressInfoForm = _infoForm
		expandNode = _expandNode

		Dim shopFile As String = _shopData.GetFileName(True)

		Dim shopNode As New TreeNode(_shopData.GetName() & "   .", 11, 11)
		Dim infoFilesNode As New TreeNode("Info Pages", ModuleFile.SF4Image.shoprelated, 10)
		Dim layoutFilesNode As New TreeNode("Layout Pages", ModuleFile.SF4Image.installrelated, ModuleFile.SF4Image.installrelated)

		Dim headerNode As New TreeNode("Header", ModuleFile.SF4Image.otherrelated, ModuleFile.SF4Image.otherrelated)
		Dim footerNode As New TreeNode("Footer", ModuleFile.SF4Image.otherrelated, ModuleFile.SF4Image.otherrelated)
		Dim leftNode As New TreeNode("Left", ModuleFile.SF4Image.otherrelated, ModuleFile.SF4Image.otherrelated)
		Dim rightNode As New TreeNode("Right", ModuleFile.SF4Image.otherrelated, ModuleFile.SF4Image.otherrelated)
		' This local hides the shared searchNode field inside this method, so none of the
		' assignments here change the field.
		Dim searchNode As New TreeNode("Search", ModuleFile.SF4Image.otherrelated, ModuleFile.SF4Image.otherrelated)
		Dim cartNode As New TreeNode("Cart", ModuleFile.SF4Image.otherrelated, ModuleFile.SF4Image.otherrelated)
		Dim checkoutNode As New TreeNode("Checkout", ModuleFile.SF4Image.otherrelated, ModuleFile.SF4Image.otherrelated)
		Dim treeFont As Font = New Font(_inTree.Font, FontStyle.Italic)
		Dim specialTreeFont As Font = New Font(_inTree.Font, FontStyle.Bold Or FontStyle.Italic)

		'set the header nodes font
		infoFilesNode.NodeFont = specialTreeFont
		layoutFilesNode.NodeFont = specialTreeFont
		GoApplication.ShopRootNode = shopNode
		shopNode.NodeFont = specialTreeFont
		shopNode.ForeColor = Color.Blue

		'add the layout files node
		headerNode.Tag = _shopData.GetFilePath() & "header.info"
		headerNode.NodeFont = treeFont
		layoutFilesNode.Nodes.Add(headerNode)

		footerNode.Tag = _shopData.GetFilePath() & "footer.info"
		footerNode.NodeFont = treeFont
		layoutFilesNode.Nodes.Add(footerNode)

		leftNode.Tag = _shopData.GetFilePath() & "left.info"
		leftNode.NodeFont = treeFont
		layoutFilesNode.Nodes.Add(leftNode)

		rightNode.Tag = _shopData.GetFilePath() & "right.info"
		rightNode.NodeFont = treeFont
		layoutFilesNode.Nodes.Add(rightNode)

		searchNode.Tag = _shopData.GetFilePath() & "search.info"
		searchNode.NodeFont = treeFont
		layoutFilesNode.Nodes.Add(searchNode)

		cartNode.Tag = _shopData.GetFilePath() & "_cart.info"
		cartNode.NodeFont = treeFont
		layoutFilesNode.Nodes.Add(cartNode)

		checkoutNode.Tag = _shopData.GetFilePath() & "checkout.info"
		checkoutNode.NodeFont = treeFont
		layoutFilesNode.Nodes.Add(checkoutNode)

		'set the shop node
		_inTree.Nodes.Clear()
		_inTree.Nodes.Add(shopNode)
		_inTree.Name = shopNode.Text
		' The tree's Tag becomes the shop file's folder with its trailing backslash, for example
		' "...\myshop\shop.xml" gives "...\myshop\". LoadInfoPages uses it as the root for page
		' file paths.
		_inTree.Tag = shopFile.Substring(0, shopFile.LastIndexOf("\") + 1)
		shopNode.Tag = shopFile

		infoFilesNode.Expand()
		' The info pages are loaded from the shop file before the info section is attached to the
		' shop node.
		LoadInfoPages(CStr(shopNode.Tag), infoFilesNode, _inTree.Tag.ToString)

		shopNode.Nodes.Add(layoutFilesNode)
		shopNode.Nodes.Add(infoFilesNode)

		refToLayoutNode = layoutFilesNode
		refToInfoNode = infoFilesNode

		Dim shopItemsNode As New TreeNode("Shop Items", ModuleFile.SF4Image.catrelated, ModuleFile.SF4Image.prorelated)

		shopItemsNode.Tag = _shopData.GetFileName(True)
		shopItemsNode.NodeFont = treeFont
		shopNode.Tag = _shopData.GetFileName(True)
		shopNode.Nodes.Add(shopItemsNode)

		' Items are loaded last, so the category walk runs after the layout and info sections are
		' already in the tree.
		PopulateShopItems(_shopData.GetFilePath(), shopItemsNode, _shopData.GetFileName(True))

		If expandNode Then
			shopNode.Expand()

		Else
			shopNode.Collapse(False)
		End If
		Return _inTree

	End Function

	''' <summary>
	''' Adds one node per page child of the shop file's infopages element. Each node's Tag is the
	''' document root plus the page id, with spaces turned into underscores, plus ".info"; for
	''' example, "About Us" gives "About_Us.info". Any exception is swallowed, so nodes already
	''' added stay and the rest are skipped.
	''' </summary>
	Private Sub LoadInfoPages(ByVal _shXmlFile As String, ByRef _infoPagesNode As TreeNode, ByVal _docRoot As String)
		Try
			Dim shXmlDoc As New XmlDocument
			shXmlDoc.Load(_shXmlFile)
			'add the nodes for the info pages
			Dim shShopNode = shXmlDoc.DocumentElement
			Dim shInfoPagesNode = shShopNode.SelectSingleNode("infopages")
			Dim addDeliveryNode As Boolean = True
			For Each shPageNode As XmlNode In shInfoPagesNode.ChildNodes
				Dim infoName = shPageNode.Attributes.GetNamedItem("id").Value
				Dim infoNode As New TreeNode(infoName, 7, 8)
				infoNode.Tag = _docRoot & infoNode.Text.Replace(" ", "_") & ".info"
				' EndsWith matches any id ending in "home", and that node gets the section's bold
				' italic font.
				If infoNode.Tag.ToString.EndsWith("home.info") Then infoNode.NodeFont = _infoPagesNode.NodeFont
				If infoNode.Tag.ToString.EndsWith("delivery.info") Then addDeliveryNode = False
				progressInfoForm.SetText("Adding info node ", infoNode.Text)
				' DoEvents lets the progress form repaint between nodes while the load runs on the
				' UI thread.
				Application.DoEvents()
				_infoPagesNode.Nodes.Add(infoNode)
			Next
			' When no existing page maps to delivery.info, a delivery node is appended and the
			' shop form is asked to create that page.
			If addDeliveryNode Then
				Dim deliveryNode As New TreeNode("delivery", 7, 8)
				deliveryNode.Tag = _docRoot & deliveryNode.Text.Replace(" ", "_") & ".info"
				progressInfoForm.SetText("Adding info node ", deliveryNode.Text)
				Application.DoEvents()
				_infoPagesNode.Nodes.Add(deliveryNode)
				GoApplication.Shopform.CreateInfoPage(deliveryNode, "delivery")
			End If
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Resets the category and product lists and GoApplication.AllProducts, then walks each
	''' top-level category by the value of its first attribute. Errors are shown in a message box,
	''' and the finished flag is set either way.
	''' </summary>
	Friend Sub PopulateShopItems(ByVal _shopPath As String, ByVal _shopNode As TreeNode, ByVal _shopFile As String)
		Try
			refToItemsNode = _shopNode
			Dim doc1 As New XmlDocument
			doc1.Load(_shopFile)
			listOfCats = New ArrayList
			listOfProds = New ArrayList
			GoApplication.AllProducts = New Collections.VBKeyedList
			For Each cateNode As XmlNode In doc1.DocumentElement.SelectSingleNode("categories").ChildNodes
				ProcessCategory(_shopPath, cateNode.Attributes.Item(0).Value, _shopNode)
			Next
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
		GoApplication.LoadShopThreadFinished = True
	End Sub

	''' <summary>
	''' Adds a node for one category file, then recurses into its sub-categories before adding its
	''' products. The file at shopPath &amp; code &amp; ".xml" must have both categories and
	''' products children. A missing file shows a localized error and adds no node.
	''' </summary>
	Friend Sub ProcessCategory(ByVal _shopPath As String, ByVal _categoryCode As String, ByVal _inNode As TreeNode)
		progressInfoForm.BringToFront()
		progressInfoForm.TopMost = True
		Interlocked.Increment(myDepth)
		Dim tempString As String = _shopPath & _categoryCode & ".xml"
		Dim xdoc As New XmlDocument()
		If File.Exists(tempString) Then
			xdoc.Load(tempString)
			Dim displayString As String = GetXml.GetNameFromXML(tempString)
			Dim subCategoriesNode As XmlNode
			Dim catNode As XmlNode = xdoc.DocumentElement
			Dim categoryTreeNode As TreeNode
			Try
				' The active attribute must read as 1 for the active images. If it can't be
				' converted to Double, the catch also falls back to the active images.
				Dim result As Boolean = CType(GetAttributeFromXML(tempString, "/category", "active"), Double) = 1
				If Not result Then
					categoryTreeNode = New TreeNode(displayString, 21, 22)
				Else
					categoryTreeNode = New TreeNode(displayString, 2, 3)
				End If


			Catch exx As Exception
				categoryTreeNode = New TreeNode(displayString, 2, 3)
			End Try

			categoryTreeNode.Tag = tempString
			_inNode.Nodes.Add(categoryTreeNode)
			subCategoriesNode = catNode.SelectSingleNode("categories")
			' The same category may sit under several parents; it gets a tree node under each one
			' but is counted only once in listOfCats.
			If Not listOfCats.Contains(categoryTreeNode.Tag.ToString) Then
				listOfCats.Add(categoryTreeNode.Tag.ToString)
			End If
			For Each catSubNode As XmlNode In subCategoriesNode.ChildNodes
				progressInfoForm.SetText("Adding category ", catSubNode.Attributes.Item(0).Value)
				System.Windows.Forms.Application.DoEvents()
				ProcessCategory(_shopPath, catSubNode.Attributes.Item(0).Value, categoryTreeNode)
			Next
			Dim productsNode As XmlNode = catNode.SelectSingleNode("products")
			Dim tempTn As TreeNode
			For Each catSubNode As XmlNode In productsNode.ChildNodes
				Dim PDFile As String = _shopPath & catSubNode.Attributes.Item(0).Value & ".xml"
				' Each product file is added to listOfProds and AllProducts only on first sight,
				' keyed by its id with its name as the value. A node is still added under every
				' category that lists it.
				If Not listOfProds.Contains(PDFile) Then
					listOfProds.Add(PDFile)
					GoApplication.AllProducts.Add(catSubNode.Attributes.Item(0).Value, GetAttributeFromXML(PDFile, "/product", "name"))
				End If
				Dim isActive As Boolean = False
				' This conversion has no local Try. If GetAttributeFromXML returns its "Error -
				' ..." text, the exception reaches the caller, and the decrement below is skipped.
				isActive = CType(GetAttributeFromXML(PDFile, "/product", "active"), Double) = 1
				If Not isActive Then
					' The stored euro entity text is turned back into the symbol for display.
					tempTn = New TreeNode(GetXml.GetNameFromXML(PDFile).Replace("&#x20AC;", "€"), 19, 20)
					tempTn.Tag = PDFile
				Else
					tempTn = New TreeNode(GetXml.GetNameFromXML(PDFile).Replace("&#x20AC;", "€"), 4, 5)
					tempTn.Tag = PDFile
				End If
				progressInfoForm.SetText("Adding product ", categoryTreeNode.Text)
				System.Windows.Forms.Application.DoEvents()
				categoryTreeNode.Nodes.Add(tempTn)

			Next
			tempTn = Nothing
		Else
			Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/process_category_file", "errors", "caption")
			Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/process_category_file", "errors", "content")
			' FILEPARSE in the localized message text is the placeholder for the missing file
			' path.
			content = content.Replace("FILEPARSE", tempString)
			SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
		Interlocked.Decrement(myDepth)
	End Sub

	''' <summary>
	''' Counts distinct product files from the last load. If no load has run yet, the list is
	''' Nothing, the access throws, and 0 is returned.
	''' </summary>
	Friend Function GetNumOfProducts(ByVal tv As TreeView) As Int32
		Dim productCount As Int32
		Try
			productCount = listOfProds.Count
		Catch ex As Exception
			productCount = 0
		End Try
		Return productCount
	End Function

	Friend Function GetNumOfCategories() As Int32
		Dim categoryCount As Int32
		Try
			categoryCount = listOfCats.Count
		Catch ex As Exception
			categoryCount = 0
		End Try
		Return categoryCount
	End Function

	''' <summary>
	''' Turns decimal R, G and B strings into six hex digits, two per channel, by splitting each
	''' value into its value divided by 16 and its remainder. For example, R=200 gives 12 and 8,
	''' which is "C8", and 255 gives "FF". Inputs outside 0 to 255 produce more than two characters
	''' per channel.
	''' </summary>
	Friend Shared Function GetHexFromRGB(ByVal R As String, ByVal G As String, ByVal B As String) As String
		Dim HexStr As String = ""

		HexStr = "" & GetHex(Math.Floor(Int32.Parse(R) / 16)) & GetHex(Int32.Parse(R) Mod 16) & GetHex(Math.Floor(Int32.Parse(G) / 16)) & GetHex(Int32.Parse(G) Mod 16) & GetHex(Math.Floor(Int32.Parse(B) / 16)) & GetHex(Int32.Parse(B) Mod 16)

		GetHexFromRGB = HexStr
	End Function

	''' <summary>
	''' Values from 10 to 15 map to "A" to "F" by offsetting from "A", so 12 gives "C"; any other
	''' value is returned as its own decimal text.
	''' </summary>
	Private Shared Function GetHex(ByVal Dec As Double) As String
		Dim HexStr As String = ""
		Dim DigitChar As Char = "A"c

		If Dec >= 10 AndAlso Dec <= 15 Then
			DigitChar = Chr(Asc(DigitChar) + CInt(Dec - 10))
			HexStr &= DigitChar
		Else
			HexStr = "" & (Dec)
		End If
		Return HexStr

	End Function

	''' <summary>
	''' Reads one attribute of the node at nodePath. A file that can't load throws to the caller. A
	''' missing node or attribute shows a localized dialog and returns "Error - " followed by the
	''' path and attribute name instead of throwing.
	''' </summary>
	Friend Shared Function GetAttributeFromXML(ByVal _xmlFile As String, ByVal _nodePath As String, ByVal _attr As String) As String
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlFile)
		Try
			GetAttributeFromXML = xmlDoc.DocumentElement.SelectSingleNode(_nodePath).Attributes.GetNamedItem(_attr).Value
		Catch ex As Exception
			Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/xml_attribute_error", "errors", "caption")
			Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/xml_attribute_error", "errors", "content")
			content = content.Replace("PARSEATTR", _attr)
			content = content.Replace("PARSEFILE", _xmlFile)
			content = content.Replace("PARSENODE", _nodePath)
			content = content.Replace("PARSEFILE", _nodePath)
			SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)

			GetAttributeFromXML = "Error - " & _nodePath & " " & _attr
		End Try
	End Function

	Friend Shared Function GetXmlArrayList(ByVal _xmlFile As String, ByVal _nodePath As String) As ArrayList
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlFile)
		Dim tempArrayList As New ArrayList
		For Each tempNode As XmlNode In xmlDoc.DocumentElement.SelectSingleNode(_nodePath).ChildNodes
			tempArrayList.Add(tempNode.InnerText)
		Next
		GetXmlArrayList = tempArrayList
	End Function

	''' <summary>
	''' Each child's InnerText becomes a key and the named attribute becomes its value;
	''' Hashtable.Add throws on a repeated key.
	''' </summary>
	Friend Shared Function GetXmlHashtable(ByVal _xmlFile As String, ByVal _nodePath As String, ByVal _attr As String) As Hashtable
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlFile)
		Dim tempKeyedList As New Hashtable
		For Each tempNode As XmlNode In xmlDoc.DocumentElement.SelectSingleNode(_nodePath).ChildNodes
			tempKeyedList.Add(tempNode.InnerText, tempNode.Attributes.GetNamedItem(_attr).Value)
		Next
		GetXmlHashtable = tempKeyedList
	End Function

	Friend Shared Function GetXmlKeyedAttributeList(ByVal _xmlFile As String, ByVal _nodePath As String, ByVal _attr As String) As PelradexLibrary.Collections.KeyedList
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlFile)
		Dim tempKeyedList As New PelradexLibrary.Collections.KeyedList
		For Each tempNode As XmlNode In xmlDoc.DocumentElement.SelectSingleNode(_nodePath).ChildNodes
			tempKeyedList.Add(tempNode.InnerText, tempNode.Attributes.GetNamedItem(_attr).Value)
		Next
		GetXmlKeyedAttributeList = tempKeyedList
	End Function

	''' <summary>
	''' Turns the stored entity text for euro and pound into the symbols; parseInCurrencyCodes does
	''' the reverse. For example, "&amp;pound;5" becomes "£5".
	''' </summary>
	Friend Shared Function parseInCurrencySymbols(ByVal _inString As String) As String
		_inString = _inString.Replace("&#x20AC;", "€")
		Return _inString.Replace("&pound;", "£")
	End Function

	Friend Shared Function parseInCurrencyCodes(ByVal _inString As String) As String
		_inString = _inString.Replace("€", "&#x20AC;")
		Return _inString.Replace("£", "&pound;")
	End Function

	Friend Shared Function VerifyTelephoneNum(ByVal _inNum As String) As String
		Return _inNum
	End Function

	Friend Shared Function getRefToInfoNode() As TreeNode
		Return refToInfoNode
	End Function

	Friend Shared Function getRefToLayoutNode() As TreeNode
		Return refToLayoutNode
	End Function

	Friend Shared Function getRefToItemsNode() As TreeNode
		Return refToItemsNode
	End Function


	''' <summary>
	''' Renames only the first page whose id matches and saves right away. RenameLinks is then
	''' called whether or not a match was found.
	''' </summary>
	Friend Shared Sub RenameInfoPage(ByVal _xmlFile As String, ByVal _nodePath As String, ByVal _newName As String, ByVal _oldName As String)
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlFile)
		Dim tempKeyedList As New ArrayList
		For Each tempNode As XmlNode In xmlDoc.DocumentElement.SelectSingleNode(_nodePath).ChildNodes
			If tempNode.Attributes.GetNamedItem("id").Value = _oldName Then
				tempNode.Attributes.GetNamedItem("id").Value = _newName
				xmlDoc.Save(_xmlFile)
				Exit For
			End If
		Next
		GoApplication.Shopform.RenameLinks(_oldName, _newName)
	End Sub

	''' <summary>
	''' Removes the parent's category entries whose id equals the node text and saves the parent
	''' file. The category's own file is deleted only when the parent's categories list is left
	''' empty.
	''' </summary>
	Friend Shared Sub DeleteCategoryPage(ByVal _inNode As TreeNode, ByVal _xmlCategoryFile As String, ByVal _xmlParentFile As String)
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlParentFile)
		For Each tempNode As XmlNode In xmlDoc.DocumentElement.SelectSingleNode("categories").ChildNodes
			If tempNode.Attributes.GetNamedItem("id").Value.Equals(_inNode.Text) Then
				xmlDoc.DocumentElement.SelectSingleNode("categories").RemoveChild(tempNode)
				xmlDoc.Save(_xmlParentFile)
				If xmlDoc.DocumentElement.SelectSingleNode("categories").ChildNodes.Count = 0 Then
					File.Delete(_xmlCategoryFile)
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' The product id is the file name without its folder and its four-character extension, so
	''' "...\pr12.xml" gives "pr12".
	''' </summary>
	Friend Shared Sub DeleteProductPage(ByVal _inNode As TreeNode, ByVal _xmlProductFile As String, ByVal _xmlParentFile As String)
		Dim parentId As String
		Dim productId As String = ""
		parentId = ""
		productId = _xmlProductFile.Remove(0, _xmlProductFile.LastIndexOf("\") + 1)
		productId = productId.Remove(productId.LastIndexOf("."), 4)
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlParentFile)
		For Each tempNode As XmlNode In xmlDoc.DocumentElement.SelectSingleNode("products").ChildNodes
			If tempNode.Attributes.GetNamedItem("id").Value.Equals(productId) Then
				xmlDoc.DocumentElement.SelectSingleNode("products").RemoveChild(tempNode)
				xmlDoc.Save(_xmlParentFile)
			End If
		Next
		' The parent category id is stripped from the product's own categories list. The product
		' file is deleted only when no category still refers to it, so a product shared by several
		' categories survives until its last link is gone.
		Dim tXmlDoc As New XmlDocument
		tXmlDoc.Load(_xmlProductFile)
		For Each tempNode As XmlNode In tXmlDoc.DocumentElement.SelectSingleNode("categories").ChildNodes
			parentId = _xmlParentFile.Remove(0, _xmlParentFile.LastIndexOf("\") + 1)
			parentId = parentId.Remove(parentId.LastIndexOf("."), 4)
			If tempNode.Attributes.GetNamedItem("id").Value.Equals(parentId) Then
				tXmlDoc.DocumentElement.SelectSingleNode("categories").RemoveChild(tempNode)
			End If
		Next
		tXmlDoc.Save(_xmlProductFile)
		If tXmlDoc.DocumentElement.SelectSingleNode("categories").ChildNodes.Count = 0 Then
			File.Delete(_xmlProductFile)
		End If
	End Sub

	''' <summary>
	''' Works like DeleteCategoryPage on the shop file's /shop/infopages list. The absolute XPath is
	''' evaluated from the document root even though it is called on DocumentElement.
	''' </summary>
	Friend Shared Sub DeleteInfoPage(ByVal _inNode As TreeNode, ByVal _xmlInfoFile As String, ByVal _xmlParentFile As String)
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlParentFile)
		For Each tempNode As XmlNode In xmlDoc.DocumentElement.SelectSingleNode("/shop/infopages").ChildNodes
			If tempNode.Attributes.GetNamedItem("id").Value.Equals(_inNode.Text) Then
				xmlDoc.DocumentElement.SelectSingleNode("/shop/infopages").RemoveChild(tempNode)
				xmlDoc.Save(_xmlParentFile)
				If xmlDoc.DocumentElement.SelectSingleNode("/shop/infopages").ChildNodes.Count = 0 Then
					File.Delete(_xmlInfoFile)
				End If
			End If
		Next
	End Sub

	''' <summary>
	''' Appends a page element with the given id and empty meta title, description and keywords,
	''' saves the shop file, then records the page in GoApplication.ShopData.
	''' </summary>
	Friend Shared Sub AddInfoPage(ByVal _xmlFile As String, ByVal _infoPageName As String)
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlFile)
		Dim attrName As XmlAttribute
		Dim xmlInfopage As XmlNode = xmlDoc.CreateElement("page")
		attrName = xmlDoc.CreateAttribute("id")
		attrName.Value = _infoPageName
		xmlInfopage.Attributes.Append(attrName)
		attrName = xmlDoc.CreateAttribute("metatitle")
		attrName.Value = ""
		xmlInfopage.Attributes.Append(attrName)
		attrName = xmlDoc.CreateAttribute("metadescription")
		attrName.Value = ""
		xmlInfopage.Attributes.Append(attrName)
		attrName = xmlDoc.CreateAttribute("metakeywords")
		attrName.Value = ""
		xmlInfopage.Attributes.Append(attrName)
		xmlDoc.DocumentElement.SelectSingleNode("/shop/infopages").AppendChild(xmlInfopage)
		xmlDoc.Save(_xmlFile)
		GoApplication.ShopData.AddinfoPage(_infoPageName)
	End Sub


	''' <summary>
	''' Loads each shop file into one reused document and returns the name attribute of each shop
	''' whose theme text matches exactly, case included.
	''' </summary>
	Friend Shared Function SearchShopsForTheme(ByVal _currentShops As ArrayList, ByVal _themeName As String) As ArrayList
		Dim tempXmlDocument As New XmlDocument
		Dim tempArrayList As New ArrayList
		For Each tempString As String In _currentShops
			tempXmlDocument.Load(tempString)
			If tempXmlDocument.DocumentElement.SelectSingleNode("/shop/style/theme").InnerText.Equals(_themeName) Then
				tempArrayList.Add(tempXmlDocument.SelectSingleNode("/shop").Attributes.GetNamedItem("name").Value)
			End If
		Next
		SearchShopsForTheme = tempArrayList
	End Function

	''' <summary>
	''' Treats files whose names start with "pr" as product files. A product is listed once if
	''' either option_set1 or option_set2 has the given name. Both option_set nodes must exist when
	''' the first doesn't match, or the lookup throws.
	''' </summary>
	Friend Shared Function SearchProductsForOptionName(ByVal _shopDatPath As String, ByVal _optionName As String) As ArrayList
		Application.DoEvents()
		Dim fileName As String = ""
		Dim tempXmlDocument As New XmlDocument
		Dim tempArrayList As New ArrayList
		Dim tempString As String = ""
		For Each tempString In IO.Directory.GetFiles(_shopDatPath)
			fileName = tempString.Remove(0, tempString.LastIndexOf("\") + 1)
			If fileName.StartsWith("pr") Then
				tempXmlDocument.Load(tempString)
				If tempXmlDocument.DocumentElement.SelectSingleNode("/product/option_set1").Attributes.GetNamedItem("name").Value = _optionName Then
					tempArrayList.Add(tempXmlDocument.DocumentElement.Attributes.GetNamedItem("name").Value)
				ElseIf tempXmlDocument.DocumentElement.SelectSingleNode("/product/option_set2").Attributes.GetNamedItem("name").Value = _optionName Then
					tempArrayList.Add(tempXmlDocument.DocumentElement.Attributes.GetNamedItem("name").Value)
				End If
			End If
		Next
		Return tempArrayList
	End Function

	''' <summary>
	''' Depth-first search that returns the first node, parent before children, whose Tag equals the
	''' file name after doubled backslashes are collapsed. It returns Nothing when nothing matches.
	''' </summary>
	Friend Shared Function SearchForNode(ByVal _inNode As TreeNode, ByVal _fileName As String) As TreeNode
		Dim retNode As TreeNode = Nothing
		If Not _inNode.Tag Is Nothing Then
			If _inNode.Tag.replace("\\", "\") = _fileName Then retNode = _inNode
		End If
		If retNode Is Nothing Then
			For Each tn2 As TreeNode In _inNode.Nodes
				retNode = SearchForNode(tn2, _fileName)
				If Not retNode Is Nothing Then
					Exit For
				End If
			Next
		End If
		Return retNode
	End Function

	''' <summary>
	''' Same search order as SearchForNode, but it compares node Text exactly and is case-sensitive.
	''' </summary>
	Friend Shared Function SearchForNodeByName(ByVal _inNode As TreeNode, ByVal _Search As String) As TreeNode
		Dim retNode As TreeNode = Nothing
		If _inNode.Text.Equals(_Search) Then retNode = _inNode
		If retNode Is Nothing Then
			For Each tn2 As TreeNode In _inNode.Nodes
				retNode = SearchForNodeByName(tn2, _Search)
				If Not retNode Is Nothing Then
					Exit For
				End If
			Next
		End If
		Return retNode
	End Function

	''' <summary>
	''' Changes the file only when it starts with an XML declaration; otherwise it is left unsaved.
	''' </summary>
	Friend Shared Sub addEncoding(ByVal _fileName As String)
		Dim xmlDocument As New XmlDocument
		xmlDocument.Load(_fileName)
		If xmlDocument.FirstChild.NodeType = XmlNodeType.XmlDeclaration Then
			CType(xmlDocument.FirstChild, XmlDeclaration).Encoding = Language.Language.currentEncoding
			xmlDocument.Save(_fileName)
		End If
		xmlDocument = Nothing
	End Sub

	''' <summary>
	''' _language is the value written to the "current" attribute.
	''' </summary>
	Friend Shared Sub SetLanguage(ByVal _xmlFile As String, ByVal _nodePath As String, ByVal _language As String)
		Dim xmlDoc As New XmlDocument
		xmlDoc.Load(_xmlFile)
		Try
			xmlDoc.DocumentElement.SelectSingleNode(_nodePath).Attributes.GetNamedItem("current").Value = _language
			xmlDoc.Save(_xmlFile)
		Catch ex As Exception
			' In this dialog the PARSEATTR placeholder is filled with the language value, not an
			' attribute name.
			Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/xml_attribute_error", "errors", "caption")
			Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/xml_attribute_error", "errors", "content")
			content = content.Replace("PARSEATTR", _language)
			content = content.Replace("PARSEFILE", _xmlFile)
			content = content.Replace("PARSENODE", _nodePath)
			content = content.Replace("PARSEFILE", _nodePath)
			SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

End Class
End Namespace
