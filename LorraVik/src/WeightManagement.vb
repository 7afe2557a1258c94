''' <summary>
''' Edits a keyed list of entries, each key with an amount, in a three-column list view: a
''' zero-padded sort key, the key as typed, and the amount to two decimal places. A setup overload
''' fills the list and sets which controls show for the given pricing type. Add and Edit open the
''' option dialog through ShowOption, which leaves its result in the shared _lastkey and _lastvalue
''' fields for the caller to check. Selecting a row sets _currentitem, which Edit and Delete then
''' act on. GetIList, Getspliced and GetDefault read the results back once OK closes the form.
''' </summary>
Public Class WeightManagement

    Sub New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Key and amount from the last accepted dialog or selected row. They are set to Nothing after
    ''' a cancelled dialog or a delete.
    ''' </summary>
    Dim _lastkey As String = ""
    Dim _lastvalue As String = ""
    ''' <summary>
    ''' Row from the last selection. Edit and Delete read it, and they are enabled only while a row
    ''' is selected.
    ''' </summary>
    Dim _currentitem As ListViewItem

    Overloads Sub setup(ByVal _ilist As PelradexLibrary.Collections.KeyedList)
        AddIListToDictionary(_ilist)
    End Sub
    ''' <summary>
    ''' Per-type layout: weight types hide the default amount and the splice box, while "per
    ''' percentage" leaves only the default amount, capped at 100. "per item" and "per cart" keep
    ''' the full layout.
    ''' </summary>
    Overloads Sub setup(ByVal _ilist As PelradexLibrary.Collections.KeyedList, ByVal _type As String, ByVal _default As Double, ByVal _slice As Boolean)
        AddIListToDictionary(_ilist)
        labeldefault.Text = "Default amount for " & _type & " : "
        check_splicing.Checked = _slice
        SF4_NumericUpDown1.Value = _default

        Select Case _type
            Case "per weight", "per cart weight"
                SF4_NumericUpDown1.Visible = False
                check_splicing.Visible = False
            Case "per item"
            Case "per percentage"
                check_splicing.Visible = False
                buttonDelete.Visible = False
                buttonEdit.Visible = False
                buttonAdd.Visible = False
                DictionaryEdit.Visible = False
                ' Setting the maximum after the value means NumericUpDown lowers any larger
                ' default to 100.
                SF4_NumericUpDown1.Maximum = 100
                'hax
                Me.Height = 144
            Case "per cart"
        End Select

    End Sub

    Private Sub AddIListToDictionary(ByVal _ilist As PelradexLibrary.Collections.KeyedList)
        'IList on this
        DictionaryEdit.BeginUpdate()
        DictionaryEdit.Items.Clear()
        If _ilist IsNot Nothing Then
            ' Keys and values are turned into strings by AddItemToDictionary's parameters.
            For Each _entry As DictionaryEntry In _ilist
                AddItemToDictionary(_entry.Key, _entry.Value)
            Next
        End If
        DictionaryEdit.EndUpdate()
    End Sub

    ''' <summary>
    ''' Left-pads the integer part to 15 characters so the text column sorts numerically. For
    ''' example, "12.5" splits into "12" and ".5", giving "000000000000012.5".
    ''' </summary>
    Private Function ForceZeros(ByVal _key As String) As String
        'Pad sort Dictionary - Not a great fix but it works
        Dim fullkey As String = "000000000000000"
        Dim endStr As String = ""
        _key = _key.Trim
        ' The test is greater than 0, so a leading dot is not split. ".5" is padded whole to
        ' "0000000000000.5".
        If _key.LastIndexOf(".") > 0 Then
            endStr = _key.Substring(_key.LastIndexOf("."))
            _key = _key.Substring(0, _key.LastIndexOf("."))
        End If
        fullkey = fullkey & _key
        ' Keeps only the last 15 characters of the padded part, so a longer integer part is cut
        ' from the left.
        ForceZeros = fullkey.Substring(fullkey.Length - 15) & endStr
    End Function

    Private Sub AddItemToDictionary(ByVal _key As String, ByVal _value As String)
        _value = Classes.ShopHelper.Decimalise2Places(_value)
        Dim item As New ListViewItem
        item.Text = ForceZeros(_key)
        item.SubItems.Add(_key)
        item.SubItems.Add(_value)
        DictionaryEdit.Items.Add(item)
    End Sub

    ''' <summary>
    ''' Duplicates are found by comparing padded keys, so "7" and "007" count as the same key.
    ''' </summary>
    Private Function DoesItemExist(ByVal _key) As Boolean
        For Each item As ListViewItem In DictionaryEdit.Items
            If item.Text = ForceZeros(_key) Then Return True
        Next
        Return False
    End Function

    Private Sub buttonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonAdd.Click
        If ShowOption("", "0.00") Then

            ' A key that already exists makes the dialog's result be dropped without any message.
            ' A new row is selected, which fires SelectedIndexChanged.
            If _lastkey IsNot Nothing AndAlso DoesItemExist(_lastkey) = False Then
                AddItemToDictionary(_lastkey, _lastvalue)
                FindKey(_lastkey)
            End If
        End If
    End Sub

    Private Sub buttonEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonEdit.Click
        If ShowOption(_currentitem.SubItems(1).Text, _currentitem.SubItems(2).Text) Then
            ' The new key is accepted if it pads to the row's current key or to no other row's
            ' key.
            If _lastkey IsNot Nothing AndAlso (_currentitem.Text = ForceZeros(_lastkey) OrElse DoesItemExist(_lastkey) = False) Then
                _currentitem.Text = ForceZeros(_lastkey)
                _currentitem.SubItems(1).Text = _lastkey
                _currentitem.SubItems(2).Text = _lastvalue
            End If
        End If
    End Sub

    Private Sub FindKey(ByVal _key As String)
        For Each item As ListViewItem In DictionaryEdit.Items
            If item.Text = ForceZeros(_key) Then
                item.Selected = True
                Exit Sub
            End If
        Next
    End Sub

    Private Sub buttonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonDelete.Click

        If SFASK.AskQuestion("Delete this Entry", "Delete?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            DictionaryEdit.Items.Remove(_currentitem)
            _currentitem = Nothing
            _lastkey = Nothing
            _lastvalue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A Nothing key skips SetValues, so the dialog opens with its own defaults. Returns True only
    ''' on OK. The caller then reads _lastkey and _lastvalue.
    ''' </summary>
    Private Function ShowOption(ByVal _key As String, ByVal _value As String) As Boolean
        ShowOption = False
        Dim pricingadd As New Dialogs.OptionAdd
        pricingadd.numericonly = True
        If _key IsNot Nothing Then
            If _value IsNot Nothing Then
                pricingadd.SetValues(_key, _value)
            Else
                pricingadd.SetValues(_key, CStr(0))
            End If
        End If
        If pricingadd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ShowOption = True
            _lastkey = pricingadd.getName
            _lastvalue = pricingadd.getAdjustment
        Else
            _lastkey = Nothing
            _lastvalue = Nothing
        End If
        pricingadd.Dispose()
    End Function

    ''' <summary>
    ''' Builds a new list from the key and amount columns. An entry whose Add throws is skipped
    ''' without notice.
    ''' </summary>
    Public Function GetIList() As PelradexLibrary.Collections.KeyedList
        'IList on this
        GetIList = New PelradexLibrary.Collections.KeyedList
        Dim item As ListViewItem
        Dim exp As Exception
        For Each item In DictionaryEdit.Items
            Try
                GetIList.Add(item.SubItems(1).Text, item.SubItems(2).Text)
            Catch exp
            End Try
        Next
    End Function

    ''' <summary>
    ''' With splicing off, entries can't be added and the list is disabled. Edit and Delete follow
    ''' the selection instead.
    ''' </summary>
    Private Sub check_splicing_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check_splicing.CheckedChanged
        buttonAdd.Enabled = check_splicing.Checked
        DictionaryEdit.Enabled = check_splicing.Checked
    End Sub

    Private Sub DictionaryEdit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DictionaryEdit.SelectedIndexChanged
        If DictionaryEdit.SelectedItems.Count > 0 Then
            buttonDelete.Enabled = True
            buttonEdit.Enabled = True
            ' Loading _lastkey and _lastvalue here lets Edit start from the selected row's values.
            _currentitem = DictionaryEdit.SelectedItems(0)
            _lastkey = DictionaryEdit.SelectedItems(0).SubItems(1).Text
            _lastvalue = DictionaryEdit.SelectedItems(0).SubItems(2).Text
        Else
            buttonDelete.Enabled = False
            buttonEdit.Enabled = False
        End If
    End Sub

    Public Function Getspliced() As Boolean
        Getspliced = check_splicing.Checked
    End Function
    Public Function GetDefault() As Double
        GetDefault = SF4_NumericUpDown1.Value
    End Function

    Private Sub buttonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonOK.Click
        If check_splicing.Checked Then
            ' With splicing on, the form closes only once at least one entry exists. Otherwise it
            ' shows a message and stays open.
            If DictionaryEdit.Items.Count > 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                SFASK.AskQuestion("You have not entered any data", "Error", MessageBoxButtons.OK)
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
End Class
