' Manages the shop form's tax list, product option sets and their items, shipping zones, shipping
' policy radios and link drag-and-drop. Each handler changes a ListView, usually mirrors the
' change into GoApplication.ShopData, and then calls Edit. Tax changes also call
' Populate_Combo_shipping_tax. listOptions and listOptionItems form a master/detail pair:
' listOptions_MouseUp refills the items list for the selected set and sets the button states, and
' other handlers call it directly with Nothing arguments after they change the selection. Zone
' rows drive changeZone, and the shipping radios drive setshippingtype.
Imports System
Imports System.Collections
Imports System.Timers
Imports System.Windows.Forms
Imports PelradexLibrary
Imports LorraVik.Classes

Partial Public Class ShopForm
    Inherits LorraVik.SF4BaseForm

    ''' <summary>
    ''' Reuses one TaxAdd dialog for every selected tax row, with column 0 as the name and column 1
    ''' as the rate. On OK the row is rewritten with the rate passed through
    ''' ShopHelper.Decimalise2Places and a % appended. This handler writes only to list_tax and
    ''' makes no ShopData call.
    ''' </summary>
    Private Sub button_tax_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_tax_edit.Click
        Dim form_tax_add As New Dialogs.TaxAdd

        For i As Integer = 0 To Me.list_tax.SelectedItems.Count - 1

            ' The rate is passed as the column's display text, so rows edited here hand back their
            ' trailing %.
            form_tax_add.setDetails(Me.list_tax.SelectedItems(i).Text, Me.list_tax.SelectedItems(i).SubItems(1).Text)
            If form_tax_add.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Me.list_tax.SelectedItems(i).Text = form_tax_add.getName()
                Me.list_tax.SelectedItems(i).SubItems(1).Text = ShopHelper.Decimalise2Places(form_tax_add.getRate()) & "%"

                ' Edit and the combo refresh run once for each accepted row, so editing three rows
                ' refreshes the shipping tax combo three times.
                Edit()
                Populate_Combo_shipping_tax()
            End If
        Next

    End Sub

    Private Sub button_tax_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_tax_delete.Click

        Dim msg As String
        Dim itemList As String = ""

        If Me.list_tax.SelectedIndices.Count > 0 Then

            For i As Integer = 0 To Me.list_tax.SelectedItems.Count - 1
                ' Each name adds a quoted line ending in vbCrLf, and the last two characters are
                ' trimmed afterwards. For example, rows VAT and GST give "VAT", a line break, then
                ' "GST", with no trailing break.
                itemList += """" & Me.list_tax.SelectedItems(i).Text & """" & vbCrLf
            Next

            ' strip off last newline
            itemList = itemList.Substring(0, itemList.Length - 2)
        End If

        msg = "Delete tax item(s)" & vbCrLf & vbCrLf & itemList

        ' With exactly one row selected, "Delete tax item(s)" becomes "Delete tax item".
        If Me.list_tax.SelectedItems.Count = 1 Then msg = msg.Replace("(s)", "")

        If SFASK.AskQuestion(msg, "Confirm Tax Item Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            For Each lv As ListViewItem In Me.list_tax.SelectedItems
                Me.list_tax.Items.Remove(lv)
            Next
            Edit()
            Populate_Combo_shipping_tax()
        End If

    End Sub

    ''' <summary>
    ''' Refuses to delete an option set that products still use, asks for confirmation otherwise,
    ''' then removes the set from the list and from ShopData and reselects a neighbouring set.
    ''' Reading SelectedItems(0) with nothing selected throws, so the Catch also covers that case
    ''' and shows the exception message.
    ''' </summary>
    Private Sub buttonOptionDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionDelete.Click

        Try
            ' remove option from option list
            Dim optionName As String = Me.listOptions.SelectedItems(0).Text
            ' An empty name ends the handler before any search or prompt.
            If optionName = "" Then Exit Sub

            ' check list of products that use option
            Dim Products As String = GoApplication.ShopData.GetFileName(True)
            ' Cutting at the last backslash keeps only the folder part of the data file path, so
            ' a\b\c.ext becomes a\b. That folder is what SearchProductsForOptionName scans.
            Products = Products.Substring(0, Products.LastIndexOf("\"))

            Dim productList As ArrayList = ShopHelper.SearchProductsForOptionName(Products, optionName)

            ' can't delete as in use
            If productList.Count > 0 Then

                ' The message starts with a blank line, then lists each product on its own line
                ' after the fixed wording.
                Dim msg As String = vbCrLf & vbCrLf
                For Each s As String In productList
                    msg += s & "," & vbCrLf
                Next
                ' remove last comma and crlf
                msg = msg.Substring(0, msg.Length - 2)

                ' A product that uses the set blocks the delete with a Stop box, and ShopData is
                ' left unchanged.
                SFASK.AskQuestion("Cannot delete option " & optionName & " as it exists in product(s):" & msg, "Option Delete Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            Dim result As DialogResult = SFASK.AskQuestion("You are about to delete option set '" & optionName & "'", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If result = Windows.Forms.DialogResult.Yes Then

                ' The deleted row's index is kept so the row now at that position can be selected,
                ' or the last row if the deleted one was last.
                Dim itemCount As Integer = listOptions.Items.IndexOf(listOptions.SelectedItems(0))

                listOptions.Items.Remove(listOptions.SelectedItems(0))

                ' change dataManager

                GoApplication.ShopData.SetOptionListDelete(optionName)
                Edit()

                If listOptions.Items.Count > 0 Then

                    ' When the second of two rows is deleted, the one remaining row at index 0 is
                    ' chosen.
                    If itemCount = 1 AndAlso listOptions.Items.Count = 1 Then itemCount = 0
                    ' Clamps to the last row. For example, deleting index 3 of four rows leaves
                    ' three rows and selects index 2.
                    If itemCount >= listOptions.Items.Count Then itemCount = listOptions.Items.Count - 1
                    listOptions.Items(itemCount).Selected = True
                    listOptions.Items(itemCount).EnsureVisible()
                    ' With Nothing arguments, listOptions_MouseUp skips its right-button test,
                    ' then reloads listOptionItems for the newly selected set and resets the
                    ' buttons.
                    Me.listOptions_MouseUp(Nothing, Nothing)
                End If

            End If

        Catch ex As Exception
            SFASK.AskQuestion("Option delete error" & vbCrLf & vbCrLf & ex.Message, "Option Delete Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

    ''' <summary>
    ''' Asks for a new set name and rejects any name already shown in listOptions. It then registers
    ''' the name with ShopData, adds a row with image index 18, selects it and runs the options
    ''' refresh.
    ''' </summary>
    Private Sub buttonOptionAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionAdd.Click
        Dim form_options As New Dialogs.OptionNewName

        Dim val As DialogResult = form_options.ShowDialog()
        If val = Windows.Forms.DialogResult.OK Then

            Dim name As String = form_options.getName()

            For Each lv As ListViewItem In Me.listOptions.Items

                Dim lname As String = lv.Text
                If lname = name Then
                    SFASK.AskQuestion("Option name " & name & " already exists", "Option Add Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            Next

            ' add to datamanager
            GoApplication.ShopData.SetOptionListAdd(name)

            ' add to list
            listOptions.Items.Add(New ListViewItem(name, 18))
            ' The new row is the last one, so Count - 1 addresses it. It must be selected before
            ' listOptions_MouseUp runs, because that refresh loads items for the selected set.
            listOptions.Items(listOptions.Items.Count - 1).Selected = True
            listOptions.Items(listOptions.Items.Count - 1).EnsureVisible()
            Edit()
            'edit/delete optionsets enable
            Me.buttonOptionItemAdd.Enabled = True
            Me.listOptions_MouseUp(Nothing, Nothing)

        End If

    End Sub

    ''' <summary>
    ''' Renames the selected set. lv.Text still holds the old name when SetOptionListEditName is
    ''' called, so ShopData receives both the old and the new name. The row text changes only
    ''' afterwards.
    ''' </summary>
    Private Sub buttonOptionEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionEdit.Click

        If Me.listOptions.SelectedIndices.Count > 0 Then
            Dim form_option_edit As New Dialogs.OptionNewName
            Dim lv As ListViewItem = Me.listOptions.SelectedItems(0)
            form_option_edit.setValues(lv.Text)
            Dim val As DialogResult = form_option_edit.ShowDialog()

            If val = Windows.Forms.DialogResult.OK Then
                ' change in dataManager
                GoApplication.ShopData.SetOptionListEditName(lv.Text, form_option_edit.getName())
                Edit()
                lv.Text = form_option_edit.getName()
            End If
            ' The dialog is disposed whether or not OK was chosen.
            form_option_edit.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Adds a named item with an adjustment to the selected set and rejects names already shown in
    ''' listOptionItems. ShopData is then sent the set's whole item list, not just the new item.
    ''' </summary>
    Private Sub buttonOptionItemAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionItemAdd.Click

        If Me.listOptions.SelectedItems.Count = 0 Then Exit Sub

        Dim form_options_item As New Dialogs.OptionAdd

        Dim val As DialogResult = form_options_item.ShowDialog()
        If val = Windows.Forms.DialogResult.OK Then

            Dim name As String = form_options_item.getName()

            Dim adjustment As String = form_options_item.getAdjustment()

            For Each lv As ListViewItem In Me.listOptionItems.Items

                If lv.Text = name Then
                    SFASK.AskQuestion("Option item name " & name & " already exists", "Option Add Item Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
            Next

            ' add to list
            Dim lv2 As New ListViewItem(name)
            ' The adjustment sits in column 1, which the rebuild below reads through SubItems(1).
            lv2.SubItems.Add(adjustment)
            listOptionItems.Items.Add(lv2)

            ' now add to datamanager list, get full list from listview
            Dim list As New PelradexLibrary.Collections.KeyedList

            ' The KeyedList is rebuilt from every row in display order, so listOptionItems must
            ' show only the selected set's items. The duplicate check above keeps the keys
            ' distinct.
            For Each lv3 As ListViewItem In Me.listOptionItems.Items
                list.Add(lv3.Text, lv3.SubItems(1).Text)
            Next

            lv2.Selected = True
            ' change dataManager, set complete list for option
            GoApplication.ShopData.SetOptionListItemAdd(Me.listOptions.SelectedItems(0).Text, list)

            lv2.EnsureVisible()
            Edit()

            'edit/delete optionsets enable
            Me.buttonOptionItemDelete.Enabled = True
            Me.buttonOptionItemEdit.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Edits the first selected item of the selected set. The old name is captured before the
    ''' dialog so ShopData can find the item. The adjustment goes through Decimalise2Places both for
    ''' ShopData and for the displayed column, so the two show the same text.
    ''' </summary>
    Private Sub buttonOptionItemEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionItemEdit.Click
        If Me.listOptions.SelectedItems.Count = 0 Then Exit Sub

        If Me.listOptionItems.SelectedIndices.Count > 0 Then
            Dim form_option_edit As New Dialogs.OptionAdd
            Dim lv As ListViewItem = Me.listOptionItems.SelectedItems(0)
            Dim oldOption As String = lv.Text
            ' The dialog starts with the row's current name and adjustment text.
            form_option_edit.SetValues(lv.Text, lv.SubItems(1).Text)
            Dim val As DialogResult = form_option_edit.ShowDialog()

            If val = Windows.Forms.DialogResult.OK Then
                ' change in dataManager
                GoApplication.ShopData.SetOptionListItemEdit(Me.listOptions.SelectedItems(0).Text, oldOption, form_option_edit.getName(), _
                                                             ShopHelper.Decimalise2Places(form_option_edit.getAdjustment()))

                Edit()
                lv.Text = form_option_edit.getName()
                lv.SubItems(1).Text = ShopHelper.Decimalise2Places(form_option_edit.getAdjustment())
            End If
            form_option_edit.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the first selected item after a Yes, and shows any exception in a message box.
    ''' </summary>
    Private Sub buttonOptionItemDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOptionItemDelete.Click
        If Me.listOptions.SelectedItems.Count = 0 Then Exit Sub
        If Me.listOptionItems.SelectedItems.Count = 0 Then Exit Sub

        Try

            Dim result As DialogResult = SFASK.AskQuestion("You are about to delete option item '" & Me.listOptionItems.SelectedItems(0).Text & "'", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If result = Windows.Forms.DialogResult.Yes Then

                Dim itemCount As Integer = listOptionItems.Items.IndexOf(listOptionItems.SelectedItems(0))
                itemCount -= 1

                ' change dataManager
                GoApplication.ShopData.SetOptionListItemDelete(Me.listOptions.SelectedItems(0).Text, Me.listOptionItems.SelectedItems(0).Text)

                Me.listOptionItems.Items.Remove(Me.listOptionItems.SelectedItems(0))

                Edit()

                'edit/delete optionsets disable
                Me.buttonOptionItemEdit.Enabled = False
                ' The removed row was the selection, so item edit and delete stay off until
                ' another row is chosen.
                Me.buttonOptionItemDelete.Enabled = False
            End If

        Catch ex As Exception
            SFASK.AskQuestion("Option delete error" & vbCrLf & vbCrLf & ex.Message, "Option Delete Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

    Private Sub button_zone_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_zone_add.Click

        ' Caps zones at ten added through this handler: with ten rows, 10 > 9 blocks the add.
        If Me.list_zones.Items.Count > 9 Then
            SFASK.AskQuestion("Maximum items attained" & vbCrLf & "Remove items first", "Add Zone Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim newZone As New Dialogs.NewZone

        Dim val As DialogResult = newZone.ShowDialog

        If val = Windows.Forms.DialogResult.OK Then
            Dim newName As String = newZone.getName()

            For Each lv As ListViewItem In Me.list_zones.Items
                If lv.Text = newName Then
                    ' Retry re-runs this handler, which opens a fresh dialog. The current call
                    ' then exits without adding anything.
                    val = SFASK.AskQuestion("Zone name error, already exists", "Zone Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Stop)
                    If val = Windows.Forms.DialogResult.Retry Then
                        button_zone_add_Click(Nothing, Nothing)
                    End If
                    Exit Sub
                End If
            Next

            Dim l As New ListViewItem(newName)

            ' create new zone here & add
            Dim zone As New ZoneDetails(newName)
            GoApplication.ShopData.AddZone(zone)

            l.SubItems.Add("0.00")
            l.SubItems.Add("0.00")
            l.SubItems.Add("0")

            Me.list_zones.Items.Add(l)

            ' changeZone receives the new row's index, Count - 1, before that row is selected.
            Me.changeZone(Me.list_zones.Items.Count - 1)

            Me.list_zones.Items(Me.list_zones.Items.Count - 1).Selected = True
            Me.list_zones.Items(Me.list_zones.Items.Count - 1).EnsureVisible()


            Me.text_zone_title.Focus()

            Edit()

        End If

        ' The dialog is closed whatever the result. A Retry re-run opens and closes its own
        ' dialog.
        newZone.Close()

    End Sub

    ''' <summary>
    ''' Renames the selected zone. A clash is checked only against other rows, so keeping the same
    ''' name passes. The zone is found in ShopData by its old name, retitled and passed to
    ''' UpdateZone before the row and text_zone_title show the new name.
    ''' </summary>
    Private Sub button_zone_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_zone_edit.Click

        Dim nz As New Dialogs.NewZone

        ' Reads SelectedItems(0), so a zone row must be selected. The double-click handler checks
        ' this before calling.
        nz.SetName(Me.list_zones.SelectedItems(0).Text)
        Dim val As DialogResult = nz.ShowDialog()

        If val = Windows.Forms.DialogResult.OK Then

            Dim newName As String = nz.getName()

            For Each l As ListViewItem In Me.list_zones.Items

                If l.Text = newName AndAlso l IsNot Me.list_zones.SelectedItems(0) Then
                    val = SFASK.AskQuestion("Zone name error, already exists", "Zone Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Stop)
                    If val = Windows.Forms.DialogResult.Retry Then
                        button_zone_edit_Click(Nothing, Nothing)
                    End If
                    Exit Sub
                End If

            Next

            Dim z As ZoneDetails = GoApplication.ShopData.getZoneByName(Me.list_zones.SelectedItems(0).Text)
            z.setTitle(newName)

            GoApplication.ShopData.UpdateZone(z)

            Me.list_zones.SelectedItems(0).Text = newName
            Me.text_zone_title.Text = newName
            Edit()
            nz.Close()
        End If

    End Sub

    Private Sub button_zone_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_zone_delete.Click
        ' The rows of list_zones stand in the same order as the shop's zones.
        Dim index As Integer = Me.list_zones.SelectedIndices(0)
        ' ShopData and the list drop the same index, which keeps the two sequences aligned.
        ' SelectedIndices(0) needs a selected row, which button_zone_delete's enabled state
        ' follows.
        GoApplication.ShopData.getZoneDetails.RemoveAt(index)
        Me.list_zones.Items.RemoveAt(index)
        Me.button_zone_edit.Enabled = False
        Me.button_zone_delete.Enabled = False
        ' Edit and delete are disabled because no zone is selected after the removal.
        Edit()
    End Sub

    Private Sub buttonLinkAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonLinkAdd.Click

        ' Calls the links-list drop handler with Nothing arguments, so the button and a drag end
        ' the same way. The selection-changed handler is then run to refresh the list.
        Me.list_chosen_links_DragDrop(Nothing, Nothing)
        Me.list_chosen_links_main_form_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    Private Sub ButtonLinkExternal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLinkExternal.Click
        Me.AddExternalItem()
    End Sub

    Private Sub button_shipping_all_apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub button_shipping_all_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub button_tax_all_apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub button_tax_all_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Maps the checked shipping radio to a policy string and stores it with SetShippingPolicy. For
    ''' per cart and per item, the slice check box picks the slice variant. Radios are tested in the
    ''' order per cart, per item, percent, by weight, cart by weight. For example, radioPerItem with
    ''' check_splic_item checked gives itemslice.
    ''' </summary>
    Private Sub setshippingtype()
        Dim splicetype As String = ""

        If Me.radioPerCart.Checked Then
            If Me.check_splic_basket.Checked Then
                splicetype = "basketslice"
            Else
                splicetype = "perbasket"
            End If

        ElseIf Me.radioPerItem.Checked Then
            If Me.check_splic_item.Checked Then
                splicetype = "itemslice"
            Else
                splicetype = "peritem"
            End If

        ElseIf Me.radioPercent.Checked Then
            splicetype = "perpercent"
        ElseIf Me.radiobyweight.Checked Then
            splicetype = "perweight"

        ElseIf Me.radioCartbyweight.Checked Then
            splicetype = "percartweight"
        End If

        GoApplication.ShopData.SetShippingPolicy(splicetype)

    End Sub

    ''' <summary>
    ''' Toggling these zone check boxes only calls Edit; neither handler writes a ShopData value.
    ''' </summary>
    Private Sub check_zone_enable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_zone_enable.CheckedChanged
        Edit()
    End Sub

    Private Sub check_zone_tax_exempt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check_zone_tax_exempt.CheckedChanged
        Edit()
    End Sub

    ''' <summary>
    ''' Turns tax edit and delete on when a row is selected. Btn_SetDefaultTax is turned on only if
    ''' the first selected row is not already the default tax. With no selection, edit and delete go
    ''' off and Btn_SetDefaultTax keeps its state. list_tax_MouseUp handles the same event with the
    ''' same body, so both run on each mouse-up.
    ''' </summary>
    Private Sub list_tax_MouseUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles list_tax.MouseUp

        If Me.list_tax.SelectedIndices.Count > 0 Then
            Dim name As String = Me.list_tax.SelectedItems(0).Text
            Me.button_tax_delete.Enabled = True
            Me.button_tax_edit.Enabled = True

            If name = GoApplication.ShopData.GetDefaultTaxName Then
                Me.Btn_SetDefaultTax.Enabled = False
            Else
                Me.Btn_SetDefaultTax.Enabled = True
            End If

        Else
            Me.button_tax_delete.Enabled = False
            Me.button_tax_edit.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Ignores right-clicks. Otherwise the first selected zone becomes current through changeZone,
    ''' and zone edit and delete follow the selection. list_zones_MouseUp handles the same event
    ''' with the same body, so changeZone runs twice for each click.
    ''' </summary>
    Private Sub list_zones_MouseUp1(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs) Handles list_zones.MouseUp

        ' The empty branch lets direct calls that pass Nothing skip the right-button test, which
        ' would otherwise read Button from Nothing.
        If args Is Nothing Then

        ElseIf args.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If

        If Me.list_zones.SelectedIndices.Count > 0 Then
            changeZone(Me.list_zones.SelectedIndices.Item(0))
            Me.button_zone_edit.Enabled = True
            Me.button_zone_delete.Enabled = True
        Else
            Me.button_zone_edit.Enabled = False
            Me.button_zone_delete.Enabled = False
        End If


    End Sub

    Private Sub list_zones_DoubleClick(ByVal sender As Object, ByVal args As System.EventArgs) Handles list_zones.DoubleClick

        If Me.list_zones.SelectedIndices.Count > 0 Then
            Me.button_zone_edit_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub list_tax_DoubleClick(ByVal sender As Object, ByVal args As System.EventArgs) Handles list_tax.DoubleClick
        ' With no selection, the edit handler's loop runs from 0 to -1, so no dialog opens.
        Me.button_tax_edit_Click(Me.list_tax, Nothing)
    End Sub

    Private Sub list_tax_MouseUp(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs) Handles list_tax.MouseUp

        If Me.list_tax.SelectedIndices.Count > 0 Then
            Dim name As String = Me.list_tax.SelectedItems(0).Text
            Me.button_tax_delete.Enabled = True
            Me.button_tax_edit.Enabled = True

            If name = GoApplication.ShopData.GetDefaultTaxName Then
                Me.Btn_SetDefaultTax.Enabled = False
            Else
                Me.Btn_SetDefaultTax.Enabled = True
            End If


        Else
            Me.button_tax_delete.Enabled = False
            Me.button_tax_edit.Enabled = False
        End If

    End Sub

    Private Sub list_zones_MouseUp(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs) Handles list_zones.MouseUp

        If args Is Nothing Then

        ElseIf args.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If

        If Me.list_zones.SelectedIndices.Count > 0 Then
            changeZone(Me.list_zones.SelectedIndices.Item(0))
            Me.button_zone_edit.Enabled = True
            Me.button_zone_delete.Enabled = True
        Else
            Me.button_zone_edit.Enabled = False
            Me.button_zone_delete.Enabled = False
        End If

    End Sub

    Private Sub listOptions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles listOptions.GotFocus

        ' Focus alone refreshes the items list, so tabbing into listOptions loads the selected
        ' set's items.
        Me.listOptions_MouseUp(sender, Nothing)

    End Sub

    ''' <summary>
    ''' For the first selected set, rebuilds listOptionItems from ShopData.GetOptionItems. Each
    ''' DictionaryEntry becomes a row of key text and value text. The first item is selected and
    ''' every option and item button is enabled. With no set selected, the items list is cleared and
    ''' the same buttons are disabled.
    ''' </summary>
    Private Sub listOptions_MouseUp(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs) Handles listOptions.MouseUp

        If args Is Nothing Then

        ElseIf args.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        If Me.listOptions.SelectedIndices.Count > 0 Then

            ' Clearing first keeps another set's rows out of the list, which the item add
            ' handler's full-list rebuild relies on.
            Me.listOptionItems.Items.Clear()

            Dim lv As ListViewItem = Nothing
            Dim od As DictionaryEntry

            For Each od In GoApplication.ShopData.GetOptionItems(Me.listOptions.SelectedItems(0).Text)

                lv = New ListViewItem(od.Key.ToString)
                lv.SubItems.Add(od.Value.ToString)
                Me.listOptionItems.Items.Add(lv)

            Next

            If Me.listOptionItems.Items.Count > 0 Then
                Me.listOptionItems.Items.Item(0).Selected = True
                Me.listOptionItems.Items.Item(0).EnsureVisible()
            End If

            Me.buttonOptionItemEdit.Enabled = True
            Me.buttonOptionItemDelete.Enabled = True
            Me.buttonOptionItemAdd.Enabled = True
            Me.buttonOptionDelete.Enabled = True
            Me.buttonOptionEdit.Enabled = True

        Else

            Me.buttonOptionDelete.Enabled = False
            Me.buttonOptionEdit.Enabled = False

            Me.listOptionItems.Items.Clear()
            Me.buttonOptionItemDelete.Enabled = False
            Me.buttonOptionItemEdit.Enabled = False
            Me.buttonOptionItemAdd.Enabled = False

        End If

    End Sub

    Private Sub listOptionItems_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles listOptionItems.GotFocus
        ' Focusing the items list re-runs the options refresh. That rebuilds listOptionItems and
        ' reselects its first row, replacing any earlier item selection.
        Me.listOptions_MouseUp(Me.listOptions, Nothing)
    End Sub

    ''' <summary>
    ''' Only item edit and delete follow this list's selection. Item add is turned on with a
    ''' selection and left as it is otherwise.
    ''' </summary>
    Private Sub listOptionItems_MouseUp(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs) Handles listOptionItems.MouseUp

        If args Is Nothing Then

        ElseIf args.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If

        If Me.listOptionItems.SelectedIndices.Count > 0 Then
            Me.buttonOptionItemDelete.Enabled = True
            Me.buttonOptionItemEdit.Enabled = True
            Me.buttonOptionItemAdd.Enabled = True
        Else
            Me.buttonOptionItemDelete.Enabled = False
            Me.buttonOptionItemEdit.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Each shipping radio handler enables only the splice button for its mode, then stores the
    ''' policy and calls Edit. CheckedChanged also fires for the radio being cleared, so
    ''' setshippingtype runs twice per switch. It reads the actual checked state, so the stored
    ''' policy matches the checked radio.
    ''' </summary>
    Private Sub radiobyweight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radiobyweight.CheckedChanged
        Me.button_splice_Cartweight.Enabled = False
        Me.button_splice_cart.Enabled = False
        Me.button_splice_percentage.Enabled = False
        Me.button_splice_weight.Enabled = True
        Me.button_splice_price.Enabled = False

        Me.setshippingtype()
        Me.Edit()
    End Sub
    Private Sub radioCartbyweight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioCartbyweight.CheckedChanged
        Me.button_splice_Cartweight.Enabled = True
        Me.button_splice_cart.Enabled = False
        Me.button_splice_percentage.Enabled = False
        Me.button_splice_weight.Enabled = False
        Me.button_splice_price.Enabled = False

        Me.setshippingtype()
        Me.Edit()
    End Sub
    Private Sub radioPerItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioPerItem.CheckedChanged
        Me.button_splice_Cartweight.Enabled = False
        Me.button_splice_cart.Enabled = False
        Me.button_splice_percentage.Enabled = False
        Me.button_splice_weight.Enabled = False
        Me.button_splice_price.Enabled = True

        Me.setshippingtype()
        Me.Edit()
    End Sub

    ''' <summary>
    ''' Per cart enables only the cart splice button. check_splic_basket then picks basketslice or
    ''' perbasket inside setshippingtype.
    ''' </summary>
    Private Sub radioPerCart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioPerCart.CheckedChanged
        Me.button_splice_Cartweight.Enabled = False
        Me.button_splice_cart.Enabled = True
        Me.button_splice_percentage.Enabled = False
        Me.button_splice_weight.Enabled = False
        Me.button_splice_price.Enabled = False


        Me.setshippingtype()
        Me.Edit()
    End Sub

    Private Sub radioPercent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioPercent.CheckedChanged

        Me.button_splice_Cartweight.Enabled = False
        Me.button_splice_cart.Enabled = False
        Me.button_splice_percentage.Enabled = True
        Me.button_splice_weight.Enabled = False
        Me.button_splice_price.Enabled = False

        Me.setshippingtype()
        Me.Edit()
    End Sub

    Private Sub radioPerBasket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.setshippingtype()
        Me.Edit()
    End Sub

    Private Sub treeViewLinks_DragDrop(ByVal sender As Object, ByVal args As System.Windows.Forms.DragEventArgs)
    End Sub

    Private Sub treeviewlinks_ItemDrag(ByVal sender As Object, ByVal args As System.Windows.Forms.ItemDragEventArgs) Handles treeviewlinks.ItemDrag
        ' A drop on the links list adds the links tree's selected node, so the dragged one is selected.
        treeviewlinks.SelectedNode = CType(args.Item, TreeNode)
        ' The node text is the drag data, with Copy as the only allowed effect. This matches the
        ' Copy effect the links list sets on DragEnter.
        treeviewlinks.DoDragDrop(treeviewlinks.SelectedNode.Text, DragDropEffects.Copy)
    End Sub

    Private Sub list_chosen_links_DragEnter(ByVal sender As Object, ByVal args As System.Windows.Forms.DragEventArgs) Handles list_chosen_links_main_form.DragEnter
        ' Every drag entering the links list is offered Copy, whatever its data format.
        args.Effect = DragDropEffects.Copy
    End Sub

End Class
