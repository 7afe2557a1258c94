' Edits a shop-option object through checkboxes, a numeric box and text boxes. Assigning
' CurrentShopOptions pushes its values into the controls, and reading the property copies the
' controls back into that same object. OK copies the values and sets an OK dialog result; Cancel
' only sets Cancel.
Imports DevComponents.DotNetBar


Public Class ShopOptions
    Private _ShopOption As Classes.ShopOptionClass = Nothing

    ''' <summary>
    ''' Every read copies the controls into the stored object, so a read after Cancel still returns
    ''' the user's unsaved edits.
    ''' </summary>
    Property CurrentShopOptions() As Classes.ShopOptionClass
        Get
            GetControls()
            Return _ShopOption
        End Get
        Set(ByVal value As Classes.ShopOptionClass)
            _ShopOption = value
            SetControls()
        End Set
    End Property

    Private Sub GetControls()
        ' When nothing was assigned, a new object is created, so the getter never returns Nothing.
        If _ShopOption Is Nothing Then _ShopOption = New Classes.ShopOptionClass
        _ShopOption.DisplayNotice = ChkDisplayNotice.Checked
        _ShopOption.DisplayShippingRow = chkDisplayShipping.Checked
        _ShopOption.DisplayTaxExempt = chkTaxExempt.Checked
        _ShopOption.DisplayTaxRow = chkTaxRow.Checked
        _ShopOption.MinimumOrder = NumMinOrd.Value
        _ShopOption.MinimumOrderPrompt = textMinOrder.Text
        _ShopOption.EmptyCartPrompt = textEmptyCart.Text
        _ShopOption.BreadCrumbSeparator = textBreadSeperator.Text
        _ShopOption.UseBreadCrumbs = chkUseBread.Checked
        _ShopOption.HomePageName = textHomePage.Text
    End Sub


    Private Sub SetControls()
        ' Assigning Nothing likewise fills the controls from a new object's values.
        If _ShopOption Is Nothing Then _ShopOption = New Classes.ShopOptionClass
        ChkDisplayNotice.Checked = _ShopOption.DisplayNotice
        chkDisplayShipping.Checked = _ShopOption.DisplayShippingRow
        chkTaxExempt.Checked = _ShopOption.DisplayTaxExempt
        chkTaxRow.Checked = _ShopOption.DisplayTaxRow
        NumMinOrd.Value = _ShopOption.MinimumOrder
        textMinOrder.Text = _ShopOption.MinimumOrderPrompt
        textEmptyCart.Text = _ShopOption.EmptyCartPrompt
        textBreadSeperator.Text = _ShopOption.BreadCrumbSeparator
        chkUseBread.Checked = _ShopOption.UseBreadCrumbs
        textHomePage.Text = _ShopOption.HomePageName
    End Sub


    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Copying first means the object already holds the edits once the caller sees the OK
        ' result.
        GetControls()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub


End Class
