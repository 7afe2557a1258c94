' Part of the shop editing form: it hands the loaded shop data, shop path and helper to other
' code, refreshes the selected shipping-zone row, and handles the link-delete and tax-add dialogs.
' Each dialog handler changes a list view only when the dialog returns OK, then calls Edit().
' Adding a tax also refills the shipping-tax combo box from the tax list.
Imports LorraVik.Dialogs
Imports LorraVik.Classes
Imports SF4.Controls.SF4_Extensions
Imports SF4.Controls.Globals
Imports PelradexLibrary.Collections

Partial Public Class ShopForm
    Inherits SF4BaseForm

    Private Shared language_path As String = ""

#Region "Basic Methods"
    ''' <summary>
    ''' Replaces the helper, so later GetShopHelper calls return the new instance.
    ''' </summary>
    Private Sub ReInitialise()
        BringToFront()
        Shophelper = New LorraVik.Classes.ShopHelper
    End Sub
    Friend Function GetCurrentShop() As ShopData
        Return ShopData
    End Function

    Friend Function GetCurrentShopPath() As String
        Return CurrentShopPath
    End Function

    ''' <summary>
    ''' Returns the same field as GetCurrentShop.
    ''' </summary>
    Friend Function GetShopData() As ShopData
        Return ShopData
    End Function

    Friend Function GetShopHelper() As Classes.ShopHelper
        Return Shophelper
    End Function


#End Region

#Region "Shipping Zone"
    Private Sub UpdateZoneList()
        ' With no selection nothing is refreshed, and only the first selected row is used.
        If list_zones.SelectedIndices.Count = 0 Then Exit Sub
        ' Relies on list row n matching zone index n in ShopData.
        Dim SZ As ZoneDetails = ShopData.getZoneByIndex(list_zones.SelectedIndices(0))

        Dim zonerow As ListViewItem = list_zones.SelectedItems(0)
        ' Columns 1 to 3 show the fixed price, the percent rate with a "%" suffix and the
        ' per-basket amount, each to two decimals.
        zonerow.SubItems(1).Text = ShopHelper.Decimalise2Places(SZ.getFixedPrice.ToString)
        zonerow.SubItems(2).Text = ShopHelper.Decimalise2Places(SZ.getPercentRate.ToString) & "%"
        zonerow.SubItems(3).Text = ShopHelper.Decimalise2Places(SZ.getPerBasket.ToString)
    End Sub



    Private Sub buttonLinkDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonLinkDelete.Click
        ' Each row's first column is used as the key and its second column as the value.
        Dim c_items As New KeyedList
        For itt As Integer = 0 To list_chosen_links_main_form.Items.Count - 1
            c_items.Add(list_chosen_links_main_form.Items(itt).Text, list_chosen_links_main_form.Items(itt).SubItems(1).Text)
        Next

        Dim delete_items As New ArrayList
        For jtt As Integer = 0 To list_chosen_links_main_form.SelectedIndices.Count - 1
            delete_items.Add(list_chosen_links_main_form.SelectedIndices(jtt))
        Next

        Dim delete_form As New CustomLinkDelete(c_items, delete_items)
        Select Case delete_form.ShowDialog
            Case Windows.Forms.DialogResult.OK

                Dim newlist As KeyedList

                newlist = delete_form.GetItems

                ' On OK the list is rebuilt entirely from the dialog's returned items, so its
                ' order replaces the old order.
                list_chosen_links_main_form.Items.Clear()
                Dim item As ListViewItem = Nothing
                For Each r As DictionaryEntry In newlist
                    item = New ListViewItem(r.Key.ToString)
                    item.SubItems.Add(r.Value.ToString)
                    list_chosen_links_main_form.Items.Add(item)
                Next
                Edit()
                ' The button is disabled once no links remain.
                buttonLinkDelete.Enabled = IIf(list_chosen_links_main_form.Items.Count = 0, False, True)
        End Select
    End Sub

#End Region

#Region "Shop Tax"
    Private Sub Populate_Combo_shipping_tax()
        ' The combo mirrors the first column of list_tax, in the same order.
        Me.combo_shipping_tax.Items.Clear()
        For Each row As ListViewItem In Me.list_tax.Items
            Me.combo_shipping_tax.Items.Add(row.Text)
        Next
    End Sub

    Private Sub button_tax_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_tax_add.Click
        Dim tax_add_form As New TaxAdd()
        If tax_add_form.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim new_row As New ListViewItem(tax_add_form.getName)
            new_row.SubItems.Add(ShopHelper.Decimalise2Places(tax_add_form.getRate) & "%")
            list_tax.Items.Add(new_row)
            Edit()
            ' Refreshes the combo so the new tax can be chosen for shipping.
            Populate_Combo_shipping_tax()
        End If
    End Sub

#End Region

End Class
