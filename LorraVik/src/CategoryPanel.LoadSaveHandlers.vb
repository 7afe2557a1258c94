Imports System.ComponentModel
Imports DevComponents.DotNetBar

Partial Public Class CategoryPanel
    Inherits System.Windows.Forms.UserControl

    Private WithEvents textIntro As Controls.SF4_TextBox

    Public ReadOnly Property DockContainer() As DockContainerItem
		Get
			Return _DockContainer
		End Get

	End Property

	Public Sub SetContainer(ByRef _Container As DockContainerItem)
		_DockContainer = _Container
	End Sub

	Public Delegate Sub SaveEventHandler()
	Public Delegate Sub PreSaveEventHandler()
	Public Delegate Sub PostSaveEventHandler()
	''' <summary>
	''' Handlers set Proceed to False to block the switch into editing; leaving it True lets Edit
	''' proceed.
	''' </summary>
	Public Delegate Sub PreEditEventHandler(ByRef Proceed As Boolean)
	Public Delegate Sub PostEditEventHandler()
	Public Delegate Sub PreCloseFormEventHandler()

	''' <summary>
	''' 0 is view, 1 is adding and 2 is editing. Any other value is still stored but leaves the
	''' label and buttons as they were.
	''' </summary>
	Public Sub SetStatus(ByVal _status As Integer)
		Status = _status
		Select Case _status
			Case 0
				LabelStatus.Text = "View..."
				Me.ButtonSave.Enabled = False
				' The ampersand makes C the access key, so Alt+C works whether the button reads
				' Close or Cancel.
				Me.ButtonCancel.Text = "&Close"
				' Repaints the new caption at once rather than waiting for the next paint.
				Me.ButtonCancel.Refresh()
			Case 1
				LabelStatus.Text = "Adding..."
				Me.ButtonSave.Enabled = True
				Me.ButtonCancel.Text = "&Cancel"
				Me.ButtonCancel.Refresh()
			Case 2
				LabelStatus.Text = "Editing..."
				Me.ButtonSave.Enabled = True
				Me.ButtonCancel.Text = "&Cancel"
				Me.ButtonCancel.Refresh()
		End Select
	End Sub

	Public Function GetStatus() As Integer
		Return Status
	End Function

	''' <summary>
	''' Switches from viewing to editing. It does nothing before application loading completes, or
	''' when the panel is already adding or editing.
	''' </summary>
	Public Sub Edit()
		If GoApplication.LoadingComplete Then
			' True means go ahead: a PreEdit handler sets it to False to keep the panel in view
			' mode, and with no handler attached editing always begins.
			Dim _proceed As Boolean = True

			If GetStatus() = 0 Then
				If _proceed Then
					RaiseEvent PreEdit(_proceed)
				End If

				' PostEdit fires only after the status label and buttons already show editing.
				If _proceed Then
					SetStatus(2)
					RaiseEvent PostEdit()
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Fills every tab from Category. The SF4 controls call Edit on each change, so LoadingComplete
	''' is held False while they are filled; the panel ends in view status.
	''' </summary>
	Public Sub LoadCategory()
		Dim _loading As Boolean = GoApplication.LoadingComplete
		GoApplication.LoadingComplete = False
		Try
			'Main
			text_metatitle.Text = Category.GetMetaTitle()
			text_metadescription.Text = Category.GetMetadescription()
			textKeywords.Text = Category.GetKeywords()
			checkExclude.Checked = Not Category.GetActive()
			' The category keeps no shopkeeper id of its own; its id is shown.
			textShopkeeperID.Text = Category.GetID()
			LoadProductList()

			'Intro and description
			textIntro.Text = Category.IntroText
			txtDescription.Text = Category.GetDescription()

			'Image
			text_image_alt.Text = Category.AltImageText
			LoadImage(Category.Image)

			'Hotspots
			WebControl1.Loadsf4(Category.GetHotspot1(), GoApplication.WrapCategory1, GoApplication.ThemeCSS)
			WebControl2.Loadsf4(Category.GetHotspot2(), GoApplication.WrapCategory2, GoApplication.ThemeCSS)

			'Layout: no inc file is the standard layout, any other is the alternative inc file
			textboxAltinc.Text = Category.AltIncFile
			LabelAltINCFile.Checked = (Category.AltIncFile <> "")
			labelStandardLayout.Checked = (Category.AltIncFile = "")
			textboxAltinc.Enabled = LabelAltINCFile.Checked

			'User Fields
			TextBoxUserString1.Text = Category.UserString1
			TextBoxUserString2.Text = Category.UserString2
			TextBoxUserString3.Text = Category.UserString3
			TextBoxUserString4.Text = Category.UserString4
			TextBoxUserString5.Text = Category.UserString5
			TextBoxUserString6.Text = Category.UserString6
			TextBoxUserString7.Text = Category.UserString7
			TextBoxUserString8.Text = Category.UserString8
			TextBoxUserString9.Text = Category.UserString9
			TextBoxUserString10.Text = Category.UserString10

			UserNumer1.Value = Category.UserNumber1
			UserNumer2.Value = Category.UserNumber2
			UserNumer3.Value = Category.UserNumber3
			UserNumer4.Value = Category.UserNumber4
			UserNumer5.Value = Category.UserNumber5
			UserNumer6.Value = Category.UserNumber6
			UserNumer7.Value = Category.UserNumber7
			UserNumer8.Value = Category.UserNumber8
			UserNumer9.Value = Category.UserNumber9
			UserNumer10.Value = Category.UserNumber10

			chkUserFlag1.Checked = Category.UserFlag1
			chkUserFlag2.Checked = Category.UserFlag2
			chkUserFlag3.Checked = Category.UserFlag3
			chkUserFlag4.Checked = Category.UserFlag4
			chkUserFlag5.Checked = Category.UserFlag5
			chkUserFlag6.Checked = Category.UserFlag6
			chkUserFlag7.Checked = Category.UserFlag7
			chkUserFlag8.Checked = Category.UserFlag8
			chkUserFlag9.Checked = Category.UserFlag9
			chkUserFlag10.Checked = Category.UserFlag10
		Finally
			GoApplication.LoadingComplete = _loading
		End Try

		SetStatus(0)
	End Sub

	''' <summary>
	''' One row per product of the category, read from the product files: name, price, tax rate,
	''' quantity, image and excluded. A file that can't be read keeps the row with its id.
	''' </summary>
	Private Sub LoadProductList()
		listProducts.BeginUpdate()
		listProducts.Items.Clear()
		For Each _id As String In Category.GetProducts()
			Dim _item As New ListViewItem(_id)
			_item.Tag = Category.GetFilePath() & _id & ".xml"
			Try
				Dim _doc As New Xml.XmlDocument
				_doc.Load(_item.Tag.ToString)
				Dim _root As Xml.XmlElement = _doc.DocumentElement
				Dim _price As Xml.XmlElement = _root.Item("price")
				Dim _image As Xml.XmlElement = _root.Item("image")
				_item.Text = Classes.ShopHelper.parseInCurrencySymbols(_root.GetAttribute("name"))
				_item.SubItems.Add(Classes.ShopHelper.Decimalise2Places(_price.InnerText))
				If _price.GetAttribute("taxname") = "" OrElse _root.Item("tax_exempt").InnerText = "yes" Then
					_item.SubItems.Add("")
				Else
					_item.SubItems.Add(_price.GetAttribute("taxname") & " @ " & _
						Classes.ShopHelper.Decimalise2Places(GoApplication.ShopData.GetTaxRateByName(_price.GetAttribute("taxname")).ToString) & "%")
				End If
				_item.SubItems.Add(_root.Item("default_qauntity").InnerText)
				' Older files name the image in "name" instead of "file".
				If _image.HasAttribute("file") Then
					_item.SubItems.Add(_image.GetAttribute("file"))
				Else
					_item.SubItems.Add(_image.GetAttribute("name"))
				End If
				If _root.GetAttribute("active") = "0" Then
					_item.SubItems.Add("Yes")
				Else
					_item.SubItems.Add("No")
				End If
			Catch ex As Exception
			End Try
			listProducts.Items.Add(_item)
		Next
		listProducts.EndUpdate()
	End Sub

	''' <summary>
	''' Shows the picture in viewimage and keeps its path in viewimage.Tag (SetAllTags keeps that
	''' Tag), from where SaveCategory writes it back. An empty path or an unreadable file shows no
	''' picture but keeps the path.
	''' </summary>
	Friend Sub LoadImage(ByVal _path As String)
		ProductPanel.ShowImage(viewimage, labelnoimage, _path)
	End Sub

	''' <summary>
	''' SetTag overwrites Tag on every nested control, so the image tag is kept aside and restored
	''' at the end. The tabs and column headers are not reached through Me.Controls, so their texts
	''' are set one by one.
	''' </summary>
	Public Sub SetAllTags(ByVal name As String)
		Dim imageTag As Object = viewimage.Tag

		Dim ctrl As Object
		For Each ctrl In Me.Controls
			Try
				SetTag(ctrl, name)
			Catch ex As Exception
			End Try
		Next

		Try
			WebControl1.SetTag(name)
			WebControl2.SetTag(name)
		Catch ex As Exception
		End Try

		Sf4Reflection.SetText(CategoryMain, "Text", "Fred", "Category")
		Sf4Reflection.SetText(CategoryIntro, "Text", "Fred", "Category")
		Sf4Reflection.SetText(CategoryImage, "Text", "Fred", "Category")
		Sf4Reflection.SetText(CategoryHotSpot1, "Text", "Fred", "Category")
		Sf4Reflection.SetText(CategoryHotSpot2, "Text", "Fred", "Category")
		Sf4Reflection.SetText(CategoryUserKeys, "Text", "Fred", "Category")
		Sf4Reflection.SetText(CategoryPreview, "Text", "Fred", "Category")
		Sf4Reflection.SetText(ColumnHeader1, "Text", "Fred", "Category", "ColumnHeader1")
		Sf4Reflection.SetText(ColumnHeader2, "Text", "Fred", "Category", "ColumnHeader2")
		Sf4Reflection.SetText(ColumnHeader3, "Text", "Fred", "Category", "ColumnHeader3")
		Sf4Reflection.SetText(ColumnHeader4, "Text", "Fred", "Category", "ColumnHeader4")
		Sf4Reflection.SetText(ColumnHeader5, "Text", "Fred", "Category", "ColumnHeader5")
		Sf4Reflection.SetText(ColumnHeader6, "Text", "Fred", "Category", "ColumnHeader6")

		viewimage.Tag = imageTag
	End Sub

	''' <summary>
	''' Access is late-bound. An object without Tag or Controls throws, and it is skipped together
	''' with its children.
	''' </summary>
	Private Sub SetTag(ByRef obj As Object, ByVal name As String)
		Dim child As Object
		Try
			obj.tag = name
			Sf4Reflection.SetText(obj, "Text", "Fred", "Category")
			For Each child In obj.controls
				SetTag(child, name)
			Next
		Catch ex As Exception
		End Try
	End Sub

	Private Sub UpdateHtml()
		WebControl1.CommitText()
		WebControl2.CommitText()
	End Sub

	Public Function ForceSaveCategory(ByVal _closetabs As Boolean) As Boolean
		Return AskSave(_closetabs)
	End Function

	''' <summary>
	''' This returns False only when the user cancels. With no unsaved changes there is no prompt.
	''' </summary>
	Public Function AskSave(ByVal _closetabs As Boolean) As Boolean

		UpdateHtml()
		Dim _return As Boolean = True

		If GetStatus() = 0 Then

			If _closetabs Then
				Me.CloseForm()
			End If

		Else

			Dim result As DialogResult = AskQuestion("Save Category " + Category.GetName + " ?", "Save ?", MessageBoxButtons.YesNoCancel)
			Select Case result

				Case Windows.Forms.DialogResult.Yes
					SaveCategory()
					If _closetabs Then
						Me.CloseForm()
					End If

				' No discards the edits by clearing the status without saving.
				Case Windows.Forms.DialogResult.No
					SetStatus(0)
					If _closetabs Then
						Me.CloseForm()
					End If

				Case Windows.Forms.DialogResult.Cancel
					_return = False

			End Select

		End If

		Return _return

	End Function

	''' <summary>
	''' The reverse of LoadCategory: every control goes back into Category, which is then written
	''' to its file. The tree is redrawn when the category was excluded or included.
	''' </summary>
	Friend Sub SaveCategory()
		RaiseEvent PreSave()
		Dim _wasActive As Boolean = Category.GetActive()

		'Main
		Category.SetMetaTitle(text_metatitle.Text)
		Category.SetMetadescription(text_metadescription.Text)
		Category.SetKeywords(textKeywords.Text)
		Category.SetActive(Not checkExclude.Checked)

		'Intro and description
		Category.IntroText = textIntro.Text
		Category.SetDescription(txtDescription.Text)

		'Image
		If viewimage.Tag Is Nothing Then
			Category.Image = ""
		Else
			Category.Image = viewimage.Tag.ToString
		End If
		Category.AltImageText = text_image_alt.Text

		'Hotspots
		Category.SetHotspot1(WebControl1.GetHtml())
		Category.SetHotspot2(WebControl2.GetHtml())

		'Layout: the alternative layout has no inc file of its own, so it keeps the stored one
		If labelStandardLayout.Checked Then
			Category.AltIncFile = ""
		ElseIf LabelAltINCFile.Checked Then
			Category.AltIncFile = textboxAltinc.Text
		End If

		'User Fields
		Category.UserString1 = TextBoxUserString1.Text
		Category.UserString2 = TextBoxUserString2.Text
		Category.UserString3 = TextBoxUserString3.Text
		Category.UserString4 = TextBoxUserString4.Text
		Category.UserString5 = TextBoxUserString5.Text
		Category.UserString6 = TextBoxUserString6.Text
		Category.UserString7 = TextBoxUserString7.Text
		Category.UserString8 = TextBoxUserString8.Text
		Category.UserString9 = TextBoxUserString9.Text
		Category.UserString10 = TextBoxUserString10.Text

		Category.UserNumber1 = UserNumer1.Value
		Category.UserNumber2 = UserNumer2.Value
		Category.UserNumber3 = UserNumer3.Value
		Category.UserNumber4 = UserNumer4.Value
		Category.UserNumber5 = UserNumer5.Value
		Category.UserNumber6 = UserNumer6.Value
		Category.UserNumber7 = UserNumer7.Value
		Category.UserNumber8 = UserNumer8.Value
		Category.UserNumber9 = UserNumer9.Value
		Category.UserNumber10 = UserNumer10.Value

		Category.UserFlag1 = chkUserFlag1.Checked
		Category.UserFlag2 = chkUserFlag2.Checked
		Category.UserFlag3 = chkUserFlag3.Checked
		Category.UserFlag4 = chkUserFlag4.Checked
		Category.UserFlag5 = chkUserFlag5.Checked
		Category.UserFlag6 = chkUserFlag6.Checked
		Category.UserFlag7 = chkUserFlag7.Checked
		Category.UserFlag8 = chkUserFlag8.Checked
		Category.UserFlag9 = chkUserFlag9.Checked
		Category.UserFlag10 = chkUserFlag10.Checked

		Category.Save()

		' Save redraws the tree itself only for an exclusion.
		If _wasActive <> Category.GetActive() Then
			GoApplication.RepopulateShopTree()
		End If

		SetStatus(0)
		RaiseEvent PostSave()
	End Sub

	Private Sub CloseForm()
		RaiseEvent PreCloseForm()
		' The panel is looked up by the category's full file name, the key GoCategories keeps.
		GoCategories.DestroyPanel(Category.GetFileName(True))
		GoApplication.Shopform.RefreshAddButtons()
	End Sub

	''' <summary>
	''' The editors' text goes into the HTML areas first; a Save handler can't veto (its delegate
	''' has no flag, unlike the product panel's).
	''' </summary>
	Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
		UpdateHtml()
		RaiseEvent Save()
		SaveCategory()
		SetStatus(0)
	End Sub

	Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
		AskSave(True)
	End Sub

	''' <summary>
	''' Publishes this category's node and opens the page the publisher wrote. Any failure,
	''' including a missing node, is ignored.
	''' </summary>
	Private Sub ButtonPublish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPublish.Click
		Dim tree As TreeNode = GoApplication.Shopform.GetTreeNodeByXML(Category.GetFileName(True))
		Try
			GoApplication.Shopform.PublishTreeNode(tree)
			Help.ShowHelp(Me, GoApplication.LastPublishedCategory)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub CategoryHotSpot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryHotSpot1.Click, CategoryHotSpot2.Click
		Edit()
	End Sub

	Private Sub SF4_CheckBox_Focus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SF4_CheckBox_Focus.GotFocus
		WebControl1.CommitText()
		WebControl2.CommitText()
	End Sub

	''' <summary>
	''' Only the newly checked radio acts. The inc file box is open only for "Alternative INC
	''' file"; SaveCategory reads the radios.
	''' </summary>
	Private Sub Layout_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelAltINCFile.CheckedChanged, LabelAlternativeLayout.CheckedChanged, labelStandardLayout.CheckedChanged
		If Not GoApplication.LoadingComplete OrElse sender.Checked = False Then Exit Sub
		textboxAltinc.Enabled = LabelAltINCFile.Checked
		Edit()
	End Sub

	''' <summary>
	''' The dialog opens in the folder last used for a picture, which is then remembered. A new
	''' picture's alt text defaults to its file name when the box is empty.
	''' </summary>
	Private Sub buttonImageBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImageBrowse.Click
		OFDImage.InitialDirectory = Classes.ShopHelper.GetAttributeFromXML(Application.StartupPath & "\config\persist.xml", "/persist/last_image_path", "path")
		OFDImage.Filter = "Picture Files|*.jpg; *.png; *.bmp; *.gif|JPG Files (*.jpg)|*.jpg|PNG Files(*.png)|*.png|Bitmap Files (*.bmp)|*.bmp|GIF Files (*.gif)|*.gif"
		OFDImage.FilterIndex = 1
		OFDImage.RestoreDirectory = True

		If OFDImage.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			Classes.GlobalSettingsData.SetLastImagePath(IO.Path.GetDirectoryName(OFDImage.FileName))
			LoadImage(OFDImage.FileName)
			If text_image_alt.Text.Equals("") Then
				text_image_alt.Text = IO.Path.GetFileName(OFDImage.FileName)
			End If
			Edit()
		End If
	End Sub

	Private Sub buttonImageRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImageRemove.Click
		LoadImage("")
		text_image_alt.Text = ""
		Edit()
	End Sub

	' The magnifier: a click switches between the reduced and the full-size picture; hovering
	' shows it full size until the mouse leaves.
	Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
		If viewimage.SizeMode = PictureBoxSizeMode.CenterImage Then
			ShowFullImage()
		Else
			ResetImage()
		End If
	End Sub

	Private Sub ShowFullImage()
		viewimage.SizeMode = PictureBoxSizeMode.AutoSize
		PictureBox1_Resize(Nothing, Nothing)
	End Sub

	Private Sub ResetImage()
		viewimage.SizeMode = PictureBoxSizeMode.CenterImage
		viewimage.Size = New System.Drawing.Size(272, 234)
		PictureBox1_Resize(Nothing, Nothing)
	End Sub

	Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
		ShowFullImage()
	End Sub

	Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
		ResetImage()
	End Sub

	Private Sub PictureBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Resize
	End Sub
End Class
