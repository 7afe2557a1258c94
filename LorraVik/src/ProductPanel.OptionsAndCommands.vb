' Provides the product panel's option editing, save and close prompts, control tagging, layout on
' resize and list row reordering. A product has four option slots, picked by radio labels.
' ChangeOption saves the slot being left, sets CurrentSelectedOption and reloads through
' UpdateOptions while SwappingProducts is True. The option combo offers None, shared named options
' and Custom. Its PreIndexChange handler can refuse a change through a ByRef flag, and
' PostIndexChange then refreshes the name box and item list through UpdateCombo.
' ProductLoadComplete gates most handlers, and user edits end with a call to Edit().
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports LorraVik.Dialogs
Imports System.Drawing
Imports PelradexLibrary.Collections
Imports LorraVik.Controls
Imports System.Drawing.Printing

Partial Public Class ProductPanel
    Inherits System.Windows.Forms.UserControl

#Region "Variables"

    ReadOnly PanelType As String = "PRODUCT"

    Private Status As Integer = 0

    ' option variables
    Private CurrentOption As Integer = 1

    ''' <summary>
    ''' While False, UpdateCombo, the four radio handlers and the Custom prompt in PreIndexChange
    ''' all return early, so events raised while controls are filled do nothing.
    ''' </summary>
    Private ProductLoadComplete As Boolean = False

    ''' <summary>
    ''' Set only by ChangeOption around UpdateOptions. While True, UpdateCombo reloads a Custom
    ''' option's items from CurrentSelectedOption and skips Edit(), and PreIndexChange skips its
    ''' Custom prompt.
    ''' </summary>
    Private SwappingProducts As Boolean = False
    ''' <summary>
    ''' True only during the UpdateCombo call that UpdateOptionsByName makes for a name beginning
    ''' with "{Custom}".
    ''' </summary>
    Private SwappingCustom As Boolean = False

    Private isCtrlPressed As Boolean = False
    Private isSourceCatList As Boolean = False
    Private isDestCatList As Boolean = False
    Private newCatAdded As Boolean = False

    ' Category maps
    Private AddedCategories As New KeyedList
    Private RemovedCategories As New KeyedList

#End Region

#Region "Option Controls Events"

    ''' <summary>
    ''' Selects the combo entry for an option name. Names starting with "{Custom}" always pick the
    ''' last entry, and every other name goes through FindString prefix matching, which gives -1
    ''' when nothing matches. Any exception is swallowed, so a failed lookup leaves the panel as it
    ''' was.
    ''' </summary>
    Friend Sub UpdateOptionsByName(ByVal name As String)
        Try

            ' An empty name is mapped to the "<None>" entry text so it can be found by FindString
            ' like any other name.
            If name = "" Then name = "<None>"
            ' Select the related option
            Dim index As Integer
            If name.StartsWith("{Custom}") Then
                index = combo_option_selection.Items.Count - 1
                combo_option_selection.SelectedIndex = index
                SwappingCustom = True
                UpdateCombo(combo_option_selection)
                SwappingCustom = False
            Else
                index = combo_option_selection.FindString(name)
                combo_option_selection.SelectedIndex = index
            End If

            If Not ProductLoadComplete AndAlso combo_option_selection IsNot Nothing Then ' we are loading the product
                UpdateCombo(combo_option_selection)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the option name box, the item list, the exclude check and the item buttons from
    ''' the combo's selection. Index 0 is None and clears and disables the editors; the last index
    ''' is Custom; -1 changes nothing; any other index loads a shared option's items by name. Add,
    ''' Delete and Edit item buttons end up enabled only on Custom.
    ''' </summary>
    Friend Sub UpdateCombo(ByVal sender As Object)

        If Not ProductLoadComplete Then : Exit Sub : End If

        Try

            ' Late-bound cast; if sender is not an SF4_ComboBox the conversion throws and the
            ' catch below ends the call silently.
            Dim combo As Controls.SF4_ComboBox = sender

            ' Falls back to the first option slot so the Excluded reads below have an object to
            ' use.
            If CurrentSelectedOption Is Nothing Then
                CurrentSelectedOption = Product.getOptionByIndex(0)
            End If

            If combo Is Nothing Then : Exit Sub : End If

            If combo.SelectedIndex.Equals(0) Then 'none option

                text_option_name.Text = ""
                list_option_items.Items.Clear()
                text_option_name.Enabled = False
                list_option_items.Enabled = False

            ElseIf combo.SelectedIndex.Equals(combo.Items.Count - 1) Then 'custom option

                text_option_name.Enabled = True
                list_option_items.Enabled = True

                ' Outside a slot swap, the list is left as it is, so items the user has already
                ' typed into a Custom option are not overwritten by reselecting Custom.
                If SwappingProducts Then

                    Dim optionVar As KeyedList = CurrentSelectedOption.Options
                    Dim optionName As String = CurrentSelectedOption.Name

                    text_option_name.Enabled = True
                    list_option_items.Enabled = True

                    list_option_items.Items.Clear() 'empty the listview
                    Dim listviewitem As ListViewItem = Nothing
                    Dim dic As DictionaryEntry


                    ' The stored name carries a "{Custom}" prefix that is hidden from the user,
                    ' e.g. "{Custom}Size" is shown as "Size".
                    text_option_name.Text = optionName.Replace("{Custom}", "")

                    For Each dic In optionVar 'populate the listview with the current option values
                        listviewitem = New ListViewItem(dic.Key.ToString)
                        listviewitem.SubItems.Add(dic.Value.ToString)
                        list_option_items.Items.Add(listviewitem)
                    Next

                    check_exclude_option.Checked = CurrentSelectedOption.Excluded

                    ' check if we have more than 6 items in listbox
                    If list_option_items.Items.Count > 6 Then
                        ' Seven or more rows give the value column 78 pixels; six or fewer give
                        ' 95.
                        column_option_value.Width = 78
                    Else
                        column_option_value.Width = 95
                    End If

                End If

            ElseIf combo.SelectedIndex.Equals(-1) Then 'index error
            Else 'all of the other lists

                text_option_name.Enabled = True
                list_option_items.Enabled = True

                list_option_items.Items.Clear() 'empty the listview
                Dim listviewitem As ListViewItem = Nothing
                Dim dic As DictionaryEntry

                text_option_name.Text = combo.Text

                ' The combo's visible text is the key into the shop's shared option list, so the
                ' list shows the shared items, not a per-product copy.
                For Each dic In GoApplication.ShopData.GetOptionItems(combo.Text) 'populate the listview with the current option values
                    listviewitem = New ListViewItem(dic.Key.ToString)
                    listviewitem.SubItems.Add(dic.Value.ToString)
                    list_option_items.Items.Add(listviewitem)
                Next

                ' The exclude flag still comes from the current product slot, not from the shared
                ' option.
                check_exclude_option.Checked = CurrentSelectedOption.Excluded

                ' check if we have more than 6 items in listbox
                If list_option_items.Items.Count > 6 Then
                    column_option_value.Width = 78
                Else
                    column_option_value.Width = 95
                End If

            End If

            ' With four entries, only SelectedIndex 3 (Custom) enables these buttons, because only
            ' custom items are edited per product.
            buttonOptionItemAdd.Enabled = combo.SelectedIndex.Equals(combo.Items.Count - 1)
            buttonOptionItemDelete.Enabled = combo.SelectedIndex.Equals(combo.Items.Count - 1)
            buttonOptionItemEdit.Enabled = combo.SelectedIndex.Equals(combo.Items.Count - 1)

            ' Edit() runs only for user-driven changes, not during ChangeOption's reload of a
            ' slot.
            If Not SwappingProducts Then Edit()

        Catch ex As Exception

        End Try

    End Sub

    ' take action for the change label clicking..
    Private Sub label_option1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles label_option1.CheckedChanged

        ' CheckedChanged fires for the radio being cleared as well as the one being checked;
        ' ignoring the cleared one makes ChangeOption run once per switch.
        If Not ProductLoadComplete Then : Exit Sub : End If
        If sender.checked = False Then : Exit Sub : End If

        ChangeOption(1)

    End Sub

    ''' <summary>
    ''' Same pattern as slot 1: radio N passes N, which ChangeOption turns into option index N - 1.
    ''' </summary>
    Private Sub label_option2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles label_option2.CheckedChanged

        If Not ProductLoadComplete Then : Exit Sub : End If
        If sender.checked = False Then : Exit Sub : End If

        ChangeOption(2)

    End Sub

    Private Sub label_option3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles label_option3.CheckedChanged

        If Not ProductLoadComplete Then : Exit Sub : End If
        If sender.checked = False Then : Exit Sub : End If

        ChangeOption(3)

    End Sub

    Private Sub label_option4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles label_option4.CheckedChanged

        If Not ProductLoadComplete Then : Exit Sub : End If
        If sender.checked = False Then : Exit Sub : End If

        ChangeOption(4)

    End Sub

    ''' <summary>
    ''' DisableRadios and EnableRadios switch all four slot selectors together.
    ''' </summary>
    Private Sub DisableRadios()
        label_option1.Enabled = False
        label_option2.Enabled = False
        label_option3.Enabled = False
        label_option4.Enabled = False
    End Sub

    Private Sub EnableRadios()
        label_option1.Enabled = True
        label_option2.Enabled = True
        label_option3.Enabled = True
        label_option4.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the option editing controls; the up and down buttons follow the same rule as
    ''' PostIndexChange and work only when Custom is selected.
    ''' </summary>
    Friend Sub showoptions()
        label_option.Visible = True
        combo_option_selection.Visible = True
        label_option_name.Visible = True
        text_option_name.Visible = True
        check_exclude_option.Visible = True
        list_option_items.Visible = True
        If combo_option_selection.SelectedIndex = combo_option_selection.Items.Count - 1 Then
            OptionUp.Enabled = True
            OptionDown.Enabled = True
        Else
            OptionUp.Enabled = False
            OptionDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adds a custom item from the OptionAdd dialog. A name that matches an existing row's text
    ''' exactly is refused with a message and nothing is added.
    ''' </summary>
    Private Sub buttonOptionItemAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionItemAdd.Click

        ' create dialog
        Dim dialog As New OptionAdd
        Dim result As System.Windows.Forms.DialogResult
        Dim name, adjust As String

        result = dialog.ShowDialog()

        If result = DialogResult.OK Then
            name = dialog.getName
            adjust = dialog.getAdjustment

            ' check if name exits
            Dim item As ListViewItem
            For Each item In list_option_items.Items
                If item.Text = name Then
                    AskQuestion("Option item name " & name & " already exists", "Option Add Item Error", MessageBoxButtons.OK)
                    Return
                End If
            Next

            ' it doesn't exist, add it
            Dim lv As New ListViewItem(name)
            lv.SubItems.Add(adjust)
            list_option_items.Items.Add(lv)
            ' Scrolls the list so the new row is on screen even when the list already scrolls.
            lv.EnsureVisible()
            Edit()
            ' The list now has at least one row, so edit and delete can act.
            buttonOptionItemDelete.Enabled = True
            buttonOptionItemEdit.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Edits the first selected row through the same dialog, prefilled with the row's name and its
    ''' adjustment from subitem 1.
    ''' </summary>
    Private Sub buttonOptionItemEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionItemEdit.Click


        If list_option_items.SelectedIndices.Count > 0 Then

            Dim result As System.Windows.Forms.DialogResult
            Dim dialog As New OptionAdd
            Dim _row As ListViewItem = list_option_items.SelectedItems(0)


            dialog.SetValues(_row.Text, _row.SubItems(1).Text)

            result = dialog.ShowDialog()

            If result = DialogResult.OK Then
                Dim name As String = dialog.getName

                ' check if name exits
                Dim item As ListViewItem
                For Each item In list_option_items.Items
                    If item.Text = name Then
                        ' The duplicate check skips the row being edited, so keeping the same name
                        ' passes, while renaming row 2 to the name in row 0 is refused.
                        If item.Index <> _row.Index Then
                            AskQuestion("Option item name " & name & " already exists", "Option Add Item Error", MessageBoxButtons.OK)
                            Return
                        End If
                    End If
                Next

                ' it rename things.
                _row.Text = dialog.getName
                _row.SubItems(1).Text = dialog.getAdjustment
            End If

            dialog.Dispose()

            If Me.Visible Then
                Edit()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the first selected row after a Yes/No confirmation; with no selection,
    ''' SelectedItems(0) throws and the catch reports the message.
    ''' </summary>
    Private Sub buttonOptionItemDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionItemDelete.Click

        Try

            Dim result As DialogResult = AskQuestion("You are about to delete option item '" & list_option_items.SelectedItems(0).Text & "'", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            If result = Windows.Forms.DialogResult.Yes Then
                'delete option set and set selected index equal to n-1
                list_option_items.Items.Remove(list_option_items.SelectedItems.Item(0))
                Edit()
                ' The selection is gone after removal, so edit and delete stay off until a row is
                ' selected again.
                buttonOptionItemEdit.Enabled = False
                buttonOptionItemDelete.Enabled = False
            End If

        Catch ex As Exception
            AskQuestion("Option delete error" & vbCrLf & vbCrLf & ex.Message, "Option Delete Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Runs after the combo has accepted a new index: refreshes the editors, then allows reordering
    ''' only when the last entry, Custom, is selected.
    ''' </summary>
    Private Sub combo_option_selection_PostIndexChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo_option_selection.PostIndexChange

        If sender Is Nothing Then : Exit Sub : End If

        UpdateCombo(sender)                   ' update the combo

        If combo_option_selection.SelectedIndex = combo_option_selection.Items.Count - 1 Then
            OptionUp.Enabled = True
            OptionDown.Enabled = True
        Else
            OptionUp.Enabled = False
            OptionDown.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' llok is handed back to the combo by reference; this handler sets it False to refuse the
    ''' pending change. sender is used late-bound for oldtext and selecteditem.
    ''' </summary>
    Private Sub combo_option_selection_PreIndexChange(ByVal sender As Object, ByVal e As System.EventArgs, ByRef llok As Boolean) Handles combo_option_selection.PreIndexChange

        If sender Is Nothing Then : Exit Sub : End If

        ' Reselecting the current entry is refused, except for "<None>", which is allowed through.
        If sender.oldtext = sender.selecteditem Then
            If sender.selecteditem = "<None>" Then
                llok = True
            Else
                llok = False
                Exit Sub
            End If
        End If

        ' A slot swap must not trigger the Custom prompt below.
        If SwappingProducts Then Exit Sub

        If Not ProductLoadComplete Then : Exit Sub : End If

        ' Moving to Custom asks whether to base the custom option on the previous entry; No
        ' refuses the change, Yes leaves the flag as the combo set it.
        If sender.selecteditem = "<Custom>" Then

            Dim result As DialogResult
            result = AskQuestion("Create Custom Option based on " + sender.oldtext + " ?", "Create ?", MessageBoxButtons.YesNo)
            Select Case result
                Case Windows.Forms.DialogResult.Yes
                    ' nothing todo....
                Case Windows.Forms.DialogResult.No
                    llok = False
                Case Else
                    ' nothing todo....
            End Select

        End If

    End Sub

    Private Sub combo_option_selection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo_option_selection.SelectedIndexChanged

    End Sub

#End Region

#Region "Page heading Button Events"

    ''' <summary>
    ''' Commits pending text in the three web editors; save and close call this first so unsaved
    ''' typing is included.
    ''' </summary>
    Private Sub UpdateHtml()
        WebControl1.CommitText()
        WebControl2.CommitText()
        WebControl3.CommitText()
    End Sub


    ''' <summary>
    ''' Order matters: the shown slot is saved, HTML committed, then listeners of Save may veto by
    ''' clearing the flag before SaveProduct and SetStatus(0) run.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        ' save the option index!
        SaveOption(_currentOptionIndex)

        ' update html
        UpdateHtml()

        ' Passed by reference into the event, so any handler can set it False to stop the save.
        Dim _flag As Boolean = True
        RaiseEvent Save(_flag)
        If _flag = False Then
            Exit Sub
        End If

        ' save it
        SaveProduct()

        SetStatus(0)

    End Sub

    ''' <summary>
    ''' Public entry for callers outside the panel; returns False only when the user cancels the
    ''' prompt.
    ''' </summary>
    Public Function ForceSaveProduct(ByVal _closetabs As Boolean) As Boolean
        Return AskSave(_closetabs)
    End Function

    ''' <summary>
    ''' Closes the panel through the save prompt.
    ''' </summary>
    Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        AskSave(True)
    End Sub

    ''' <summary>
    ''' When GetStatus() is 0 no prompt is shown. Otherwise Yes saves, No resets the status without
    ''' saving, and both close when _closetabs is set. Cancel returns False and leaves the panel
    ''' open.
    ''' </summary>
    Public Function AskSave(ByVal _closetabs As Boolean) As Boolean

        UpdateHtml()
        Dim _return As Boolean = True

        If GetStatus() = 0 Then

            If _closetabs Then
                Me.CloseForm()
            End If

        Else

            Dim result As DialogResult = AskQuestion("Save Product " + Product.GetName + " ?", "Save ?", MessageBoxButtons.YesNoCancel)
            Select Case result

                Case Windows.Forms.DialogResult.Yes
                    SaveProduct()
                    If _closetabs Then
                        Me.CloseForm()
                    End If
                    Exit Select

                Case Windows.Forms.DialogResult.No
                    SetStatus(0)
                    If _closetabs Then
                        Me.CloseForm()
                    End If
                    Exit Select

                Case Windows.Forms.DialogResult.Cancel
                    _return = False
                    Exit Select

            End Select

        End If

        Return _return

    End Function

    ''' <summary>
    ''' Removes this panel, keyed by the product's file name, then refreshes the main form's add
    ''' buttons.
    ''' </summary>
    Private Sub CloseForm()
        GoProducts.DestroyPanel(Product.GetFileName(True))
        GoApplication.Shopform.RefreshAddButtons()
    End Sub

    ' update tax count on exempt change

    Private Sub check_tax_exclude_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check_tax_exclude.CheckedChanged
        ' A tax-exempt product cannot pick a tax item, so the combo is disabled while exempt is
        ' checked.
        comboTaxItems.Enabled = Not check_tax_exclude.Checked
        Product.SetTaxExempt(check_tax_exclude.Checked)
    End Sub


    ' update shipping price on apply change

    Private Sub check_shipping_apply_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check_shipping_apply.CheckedChanged
        ' The fixed shipping price can only be edited while shipping applies.
        up_down_shipping_fixedPrice.Enabled = check_shipping_apply.Checked
        Product.SetShippingApply(check_shipping_apply.Checked)
    End Sub


    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Sets every control's Tag to name and reapplies "Product" texts. viewimage's Tag is saved
    ''' first and restored last, because the recursive SetTag overwrites it with name too.
    ''' </summary>
    Public Sub SetAllTags(ByVal name As String)
        Dim imageTag As String
        If viewimage.Tag IsNot Nothing Then
            imageTag = CStr(viewimage.Tag)
        Else
            imageTag = Nothing
        End If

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
            WebControl3.SetTag(name)
        Catch ex As Exception
        End Try

        ' These named items and the list column headers are set directly; column headers are not
        ' controls, so the Controls recursion above never reaches them.
        Sf4Reflection.SetText(ProductMain, "Text", "Fred", "Product")
        Sf4Reflection.SetText(ProductCategories, "Text", "Fred", "Product")
        Sf4Reflection.SetText(ProductHotSpot1, "Text", "Fred", "Product")
        Sf4Reflection.SetText(ProductHotSpot2, "Text", "Fred", "Product")
        Sf4Reflection.SetText(ProductHotSpot3, "Text", "Fred", "Product")
        Sf4Reflection.SetText(ProductImage, "Text", "Fred", "Product")
        Sf4Reflection.SetText(ProductOptions, "Text", "Fred", "Product")
        Sf4Reflection.SetText(ProductPreview, "Text", "Fred", "Product")
        Sf4Reflection.SetText(RibbonUserKeys, "Text", "Fred", "Product")
        Sf4Reflection.SetText(column_option_name, "Text", "Fred", "Product", "column_option_name")
        Sf4Reflection.SetText(column_option_value, "Text", "Fred", "Product", "column_option_value")
        Sf4Reflection.SetText(columnCategoryDestination, "Text", "Fred", "Product", "columnCategoryDestination")
        Sf4Reflection.SetText(columnCategorySource, "Text", "Fred", "Product", "columnCategorySource")

        viewimage.Tag = imageTag
    End Sub

    ''' <summary>
    ''' Recursive and late-bound: an object lacking tag, Text or controls throws, and the catch
    ''' skips it together with any children not yet visited.
    ''' </summary>
    Private Sub SetTag(ByRef obj As Object, ByVal name As String)
        Dim child As Object
        Try
            obj.tag = name
            Sf4Reflection.SetText(obj, "Text", "Fred", "Product")
            For Each child In obj.controls
                SetTag(child, name)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The three hotspot controls share this handler.
    ''' </summary>
    Private Sub ProductHotSpot1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductHotSpot1.Click, ProductHotSpot2.Click, ProductHotSpot3.Click
        Edit()
    End Sub

    ' Help
    Private Sub ButtonRePublish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRePublish.Click

        ' Finds the tree node for this product's file, publishes it, then opens help on the last
        ' published product; any error is ignored.
        Dim tree As TreeNode
        tree = GoApplication.Shopform.GetTreeNodeByXML(Product.GetFileName(True))

        Try
            GoApplication.Shopform.PublishTreeNode(tree)
            Help.ShowHelp(Me, GoApplication.LastPublishedProduct)
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Resize Event"

    ''' <summary>
    ''' Sizes the web editors to the panel less margins, with a floor of 677 by 470. An 800 by 600
    ''' panel gives 794 by 543. Height above 527 pushes the metadata group down and grows the
    ''' description box; at height 600 the extra 73 puts the group at y 293 and makes the box 137
    ''' high.
    ''' </summary>
    Private Sub ProductPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' work out size
        Dim _width As Integer = Me.Width - 6
        If _width < 677 Then : _width = 677 : End If

        Dim _height As Integer = Me.Height - 57
        If _height < 470 Then : _height = 470 : End If

        Dim rect As New Rectangle(6, 0, _width, _height)

        WebControl1.Bounds = rect
        WebControl2.Bounds = rect
        WebControl3.Bounds = rect

        ' keywords info

        Dim anotherHeight As Integer = Me.Height - 527
        If anotherHeight < 0 Then : anotherHeight = 0 : End If

        Dim desiredPoint As New Point(8, 220 + anotherHeight)
        group_metadata.Location = desiredPoint

        ' Set size of text box
        textDetailedDesc.Size = New Size(352, 64 + anotherHeight)

    End Sub

#End Region

#Region "Textbox keypressed"

    ''' <summary>
    ''' Blocks typing a dot in the product name.
    ''' </summary>
    Private Sub textName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textName.KeyPress
        If e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Splits value into lines of 255 characters. CInt rounds, so a length of 300 gives 2.18, i.e.
    ''' 2 lines (255 and 45); a length of 128 gives 1.50 rounded to 2 lines, the second empty; an
    ''' empty value gives 1 empty line.
    ''' </summary>
    Private Sub FillMultiLineTextBox(ByRef _control As SF4_TextBox, ByVal value As String)
        Dim strOrig As String = value
        'Determine the number of lines needed (255chrs / line)
        Dim LineCount As Integer = CInt(value.Length / 255 + 1)
        'Establish the length of the string to be the length of the array
        Dim StrLines() As String
        ReDim StrLines(LineCount - 1)
        'Cycle through the lines
        Dim i As Integer
        ' A remainder of 255 or more characters takes the first branch; exactly 255 takes all of
        ' it and leaves an empty remainder.
        For i = 1 To LineCount
            'Check if you are at the last line and need to copy the rest of the string
            If strOrig.Length > 254 Then
                'Grab the first 255 chrs
                StrLines(i - 1) = strOrig.Substring(0, 255)
                'Remove them from the source string
                strOrig = strOrig.Remove(0, 255)
            Else
                'Grab the rest of the string
                StrLines(i - 1) = strOrig
                strOrig = String.Empty
            End If
        Next
        ' Text is replaced by the Lines assignment that follows, so the box ends up holding the
        ' split lines.
        _control.Text = value
        _control.Lines = StrLines
    End Sub


    ''' <summary>
    ''' When this checkbox gets focus, the three web editors commit their pending text, the same as
    ''' UpdateHtml.
    ''' </summary>
    Private Sub SF4_CheckBox_Focus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SF4_CheckBox_Focus.GotFocus
        WebControl1.CommitText()
        WebControl2.CommitText()
        WebControl3.CommitText()
    End Sub

#End Region

#Region "Option Up/Down Button Events"

    ''' <summary>
    ''' Reordering needs a selected row; each move counts as an edit.
    ''' </summary>
    Private Sub OptionUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionUp.Click
        If list_option_items.SelectedItems.Count > 0 Then
            Me.MoveListViewItem(list_option_items, True)
            Me.Edit()
        End If
    End Sub

    Private Sub OptionDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionDown.Click
        If list_option_items.SelectedItems.Count > 0 Then
            Me.MoveListViewItem(list_option_items, False)
            Me.Edit()
        End If
    End Sub

    ''' <summary>
    ''' Moves a row by swapping its subitem texts with the neighbour's rather than moving
    ''' ListViewItem objects. Moving row 2 up swaps the texts of rows 1 and 2 and selects row 1.
    ''' Moving the top row up or the bottom row down does nothing.
    ''' </summary>
    Private Sub MoveListViewItem(ByRef lv As ListView, ByVal moveUp As Boolean)
        Dim i, nRowToMove, nCount As Integer
        Dim aValue As String
        With lv
            nRowToMove = .SelectedItems(0).Index
            If moveUp Then
                'If the move value is Up then check for In/Out of Bounds
                If nRowToMove = 0 Then : Exit Sub : End If
                'Cycle through each of the subitems for the selected ListView Item
                For i = 0 To .Items(nRowToMove).SubItems.Count - 1
                    'Grab Value of subitem above the current row
                    aValue = .Items(nRowToMove - 1).SubItems(i).Text
                    'Assign the vale of the current row to the one above
                    .Items(nRowToMove - 1).SubItems(i).Text = .Items(nRowToMove).SubItems(i).Text
                    'Replace the origial value in the current row
                    .Items(nRowToMove).SubItems(i).Text = aValue
                Next
                'Set the SelectedItem to the row that was originally above
                .Items(nRowToMove - 1).Selected = True
                .Refresh()
                .Focus()
            Else
                'If the move value is 1 (down) then check for In/Out of Bounds
                If nRowToMove = .Items.Count - 1 Then : Exit Sub : End If
                'Cycle through each of the subitems for the selected ListView Item
                For i = 0 To .Items(nRowToMove).SubItems.Count - 1
                    'Grab Value of subitem below the current row
                    aValue = .Items(nRowToMove + 1).SubItems(i).Text
                    'Assign the vale of the current row to the one below
                    .Items(nRowToMove + 1).SubItems(i).Text = .Items(nRowToMove).SubItems(i).Text
                    'Replace the origial value in the current row
                    .Items(nRowToMove).SubItems(i).Text = aValue
                Next
                'Set the SelectedItem to the row that was originally below
                .Items(nRowToMove + 1).Selected = True
                .Refresh()
                .Focus()
            End If
        End With
    End Sub

#End Region

#Region "Update token bar to display option names"

    ''' <summary>
    ''' Refreshes the four slot labels from options 0 to 3.
    ''' </summary>
    Private Sub UpdateOptionsLabels()
        label_option1_value.Text = Product.getOptionByIndex(0).GetLabel
        label_option2_value.Text = Product.getOptionByIndex(1).GetLabel
        label_option3_value.Text = Product.getOptionByIndex(2).GetLabel
        label_option4_value.Text = Product.getOptionByIndex(3).GetLabel
    End Sub

    ''' <summary>
    ''' 1-based slot number of the option now shown, used by the save button and by ChangeOption to
    ''' know which slot to save.
    ''' </summary>
    Private _currentOptionIndex As Integer = 1
    ''' <summary>
    ''' Order matters: the slot being left is saved before CurrentSelectedOption changes, so edits
    ''' land in the old option. Clicking radio 3 while slot 1 is shown runs SaveOption(1), loads
    ''' option index 2 and sets the slot to 3.
    ''' </summary>
    Private Sub ChangeOption(ByVal _position As Integer)
        SaveOption(_currentOptionIndex)
        UpdateOptionsLabels()
        CurrentSelectedOption = Product.getOptionByIndex(_position - 1)
        SwappingProducts = True
        UpdateOptions()
        SwappingProducts = False
        ' Updated last, so the SaveOption call at the start used the old slot.
        _currentOptionIndex = _position

    End Sub

#End Region


End Class
