' Shows a keyed list of links as key/value rows, lets the user select and delete rows, and returns
' the remaining pairs. The constructor fills and preselects the rows, and the delete button
' rebuilds the stored list that GetItems returns.
Namespace Dialogs
Public Class CustomLinkDelete
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private linkItems As PelradexLibrary.Collections.KeyedList

    Public Sub New(ByVal _items As PelradexLibrary.Collections.KeyedList, ByVal _selectedItems As ArrayList)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        '
        Dim lvi As ListViewItem = Nothing
        Dim de As DictionaryEntry
        Dim i As Integer

        ' Until delete is clicked, GetItems returns this object passed in by the caller.
        linkItems = _items
        For Each de In linkItems
            lvi = New ListViewItem(de.Key.ToString)
            ' The value becomes sub-item 1, which the delete handler reads back when rebuilding
            ' the list.
            lvi.SubItems.Add(de.Value)
            list_chosen_links_delete_form.Items.Add(lvi)
        Next

        lvi = Nothing
        ' Each entry is used as a row index, so it must fall within the rows just added, e.g. 0 or
        ' 1 for two links.
        For Each i In _selectedItems
            list_chosen_links_delete_form.Items(i).Selected = True
        Next
        AddHandler list_chosen_links_delete_form.MouseUp, AddressOf list_chosen_links_MouseUp

    End Sub


    Private Sub buttonSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonSelectAll.Click
        Dim lvi As ListViewItem
        For Each lvi In list_chosen_links_delete_form.Items
            lvi.Selected = True
        Next

    End Sub

    Private Sub buttonDeselect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonDeselect.Click
        Dim lvi As ListViewItem
        For Each lvi In list_chosen_links_delete_form.Items
            lvi.Selected = False
        Next
    End Sub

    Private Sub buttonDeleteSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonDeleteSelected.Click
        Dim lvi1, lvi2 As ListViewItem
        ' A new list is built so that it holds only the rows left after removal.
        linkItems = New PelradexLibrary.Collections.KeyedList

        For Each lvi1 In list_chosen_links_delete_form.SelectedItems
            list_chosen_links_delete_form.Items.Remove(lvi1)
        Next

        For Each lvi2 In list_chosen_links_delete_form.Items
            linkItems.Add(lvi2.Text, lvi2.SubItems(1).Text)
        Next
    End Sub

    Private Sub list_chosen_links_MouseUp(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs)
        ' This runs only on mouse release, so the select-all and deselect buttons don't update it.
        buttonDeleteSelected.Enabled = list_chosen_links_delete_form.SelectedIndices.Count > 0
    End Sub

    Friend Function GetItems() As PelradexLibrary.Collections.KeyedList
        Return linkItems
    End Function


End Class

End Namespace
