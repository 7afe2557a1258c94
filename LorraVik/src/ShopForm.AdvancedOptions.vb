' Lets the user toggle the exclude flag on the product file selected in the tree, and copies shop
' options between the form's controls and GoApplication.ShopData.CurrentShopOptions in both
' directions. GetOptionControls and SetOptionControls mirror each other field by field, so a new
' option needs a line in each. The color pickers and thumbnail slider call Edit when they change.
' Helpers read the four previous-shop buttons and reopen a shop through one of them by number.
#Region "Imports"

Imports LorraVik.Classes

#End Region
Partial Public Class ShopForm
    Inherits LorraVik.SF4BaseForm

#Region " ExcludeLoad "

    ''' <summary>
    ''' LoadingComplete is cleared for the whole operation and set back to True before every Exit
    ''' Sub and at the end.
    ''' </summary>
    Private Sub ExcludeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcludeToolStripMenuItem.Click
        Dim path As String = treeViewMain.SelectedNode.Tag.ToString
        GoApplication.LoadingComplete = False
        ' Only the path passed to GoProducts is normalized, for example "C:\\shop\\pr12.xml"
        ' becomes "C:\shop\pr12.xml"; tempPath below keeps the raw Tag text.
        path = path.Replace("\\", "\")


        ' An empty Tag means the node has no file behind it, so nothing is toggled.
        Dim tempPath As String = treeViewMain.SelectedNode.Tag.ToString
        If tempPath = "" Then
            GoApplication.LoadingComplete = True
            Exit Sub
        End If
        ' Keeps only the file name, for example "C:\shop\pr12.xml" gives "pr12.xml"; with no
        ' backslash, LastIndexOf returns -1, so Remove(0, 0) leaves the text unchanged.
        tempPath = tempPath.Remove(0, tempPath.LastIndexOf("\") + 1)

        If tempPath.StartsWith("ca") And tempPath.EndsWith(".xml") Then

        End If

        ' Both tests are case-sensitive, so a name such as "PR12.XML" is not toggled.
        If tempPath.StartsWith("pr") And tempPath.EndsWith(".xml") Then
            Dim tmpRes As Boolean = GoProducts.IsAvailable(path)
            ' An open panel for this product must be closed before its data changes; if AskSave
            ' returns False the toggle is abandoned.
            If tmpRes AndAlso GoProducts.GetPanel(path) IsNot Nothing Then

                If Not GoProducts.GetPanel(path).AskSave(True) Then
                    GoApplication.LoadingComplete = True
                    Exit Sub
                End If
                GoProducts.DestroyPanel(path)
            End If
            Dim data As ProductData = GoProducts.GetProduct(path)
            ' Inverts the stored value, so clicking twice restores the original state; the change
            ' is saved at once rather than on Edit.
            data.SetExclude(Not data.GetExclude)
            data.Save()
            GoProducts.DestroyConnection(path)
        End If

        If tempPath.EndsWith(".info") Then
        End If
        GoApplication.LoadingComplete = True
    End Sub


#End Region
#Region " Get Options Controls "

    ''' <summary>
    ''' Writes every control value into CurrentShopOptions; this is the reverse of
    ''' SetOptionControls.
    ''' </summary>
    Private Sub GetOptionControls()
        GoApplication.ShopData.CurrentShopOptions.DisplayNotice = ChkDisplayNotice.Checked
        GoApplication.ShopData.CurrentShopOptions.DisplayShippingRow = chkDisplayShipping.Checked
        GoApplication.ShopData.CurrentShopOptions.DisplayTaxExempt = chkTaxExempt.Checked
        GoApplication.ShopData.CurrentShopOptions.DisplayTaxRow = chkTaxRow.Checked
        GoApplication.ShopData.CurrentShopOptions.MinimumOrder = NumMinOrd.Value
        GoApplication.ShopData.CurrentShopOptions.MinimumOrderPrompt = textMinOrder.Text
        GoApplication.ShopData.CurrentShopOptions.EmptyCartPrompt = textEmptyCart.Text
        GoApplication.ShopData.CurrentShopOptions.BreadCrumbSeparator = textBreadSeperator.Text
        GoApplication.ShopData.CurrentShopOptions.UseBreadCrumbs = chkUseBread.Checked
        GoApplication.ShopData.CurrentShopOptions.HomePageName = textHomePage.Text
        GoApplication.ShopData.CurrentShopOptions.UseVoucher = ChkUseVoucher.Checked
        GoApplication.ShopData.CurrentShopOptions.VoucherText = txtvoucher.Text
        GoApplication.ShopData.CurrentShopOptions.JumpToCart = chkJumptoCart.Checked
        GoApplication.ShopData.CurrentShopOptions.ReloadPage = chkReloadPage.Checked
        GoApplication.ShopData.CurrentShopOptions.AlertBlack = ColorPickerDropDown1.SelectedColor
        GoApplication.ShopData.CurrentShopOptions.AlertRed = ColorPickerDropDown2.SelectedColor
        GoApplication.ShopData.CurrentShopOptions.ForceThumb = chkForceThumb.Checked
        GoApplication.ShopData.CurrentShopOptions.ExtraHTML = textExtraHtml.Text
        GoApplication.ShopData.CurrentShopOptions.ExtraMeta = textExtraMeta.Text
        GoApplication.ShopData.CurrentShopOptions.JPEGCompression = Me.Slider_Thumb.Value
    End Sub

#End Region
#Region " Set Option Controls "

    ''' <summary>
    ''' Loads every CurrentShopOptions value into its control. Assigning a picker color or the
    ''' slider value can raise the change handlers below, which call Edit.
    ''' </summary>
    Private Sub SetOptionControls()

        ChkDisplayNotice.Checked = GoApplication.ShopData.CurrentShopOptions.DisplayNotice
        chkDisplayShipping.Checked = GoApplication.ShopData.CurrentShopOptions.DisplayShippingRow
        chkTaxExempt.Checked = GoApplication.ShopData.CurrentShopOptions.DisplayTaxExempt
        chkTaxRow.Checked = GoApplication.ShopData.CurrentShopOptions.DisplayTaxRow
        NumMinOrd.Value = GoApplication.ShopData.CurrentShopOptions.MinimumOrder
        textMinOrder.Text = GoApplication.ShopData.CurrentShopOptions.MinimumOrderPrompt
        textEmptyCart.Text = GoApplication.ShopData.CurrentShopOptions.EmptyCartPrompt
        textBreadSeperator.Text = GoApplication.ShopData.CurrentShopOptions.BreadCrumbSeparator
        chkUseBread.Checked = GoApplication.ShopData.CurrentShopOptions.UseBreadCrumbs
        textHomePage.Text = GoApplication.ShopData.CurrentShopOptions.HomePageName
        ChkUseVoucher.Checked = GoApplication.ShopData.CurrentShopOptions.UseVoucher
        txtvoucher.Text = GoApplication.ShopData.CurrentShopOptions.VoucherText
        chkJumptoCart.Checked = GoApplication.ShopData.CurrentShopOptions.JumpToCart
        chkReloadPage.Checked = GoApplication.ShopData.CurrentShopOptions.ReloadPage
        ColorPickerDropDown1.SelectedColor = GoApplication.ShopData.CurrentShopOptions.AlertBlack
        ' Each picker's text is drawn in its own selected color, so the color can be seen without
        ' opening the drop-down.
        ColorPickerDropDown1.ForeColor = ColorPickerDropDown1.SelectedColor
        ColorPickerDropDown2.SelectedColor = GoApplication.ShopData.CurrentShopOptions.AlertRed
        ColorPickerDropDown2.ForeColor = ColorPickerDropDown2.SelectedColor
        chkForceThumb.Checked = GoApplication.ShopData.CurrentShopOptions.ForceThumb
        textExtraHtml.Text = GoApplication.ShopData.CurrentShopOptions.ExtraHTML
        textExtraMeta.Text = GoApplication.ShopData.CurrentShopOptions.ExtraMeta
        Me.Slider_Thumb.Value = GoApplication.ShopData.CurrentShopOptions.JPEGCompression

    End Sub

#End Region

    ''' <summary>
    ''' Repeats the ForeColor sync from SetOptionControls for a change the user makes, then calls
    ''' Edit, as the slider handler does.
    ''' </summary>
    Private Sub ColorPickerDropDown1_SelectedColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown1.SelectedColorChanged
        ColorPickerDropDown1.ForeColor = ColorPickerDropDown1.SelectedColor
        Edit()

    End Sub

    Private Sub ColorPickerDropDown2_SelectedColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown2.SelectedColorChanged
        ColorPickerDropDown2.ForeColor = ColorPickerDropDown2.SelectedColor
        Edit()
    End Sub

    ''' <summary>
    ''' Each GetLastShop function returns its button's text only while that button is visible, so a
    ''' hidden button reads as "" (no previous shop in that slot).
    ''' </summary>
    Public Function GetLastShop1() As String
        If ButtonPrevious1.Visible Then
            Return ButtonPrevious1.Text
        Else
            Return ""
        End If
    End Function

    Public Function GetLastShop2() As String
        If ButtonPrevious2.Visible Then
            Return ButtonPrevious2.Text
        Else
            Return ""
        End If
    End Function
    Public Function GetLastShop3() As String
        If ButtonPrevious3.Visible Then
            Return ButtonPrevious3.Text
        Else
            Return ""
        End If
    End Function
    Public Function GetLastShop4() As String
        If ButtonPrevious4.Visible Then
            Return ButtonPrevious4.Text
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Numbers 1 to 4 select ButtonPrevious1 to ButtonPrevious4; any other number does nothing.
    ''' </summary>
    Public Sub PushPrevious(ByVal _ButtonNumber As Integer)
        Select Case _ButtonNumber
            Case 1
                ShopForm_LoadPrevious(ButtonPrevious1)
            Case 2
                ShopForm_LoadPrevious(ButtonPrevious2)
            Case 3
                ShopForm_LoadPrevious(ButtonPrevious3)
            Case 4
                ShopForm_LoadPrevious(ButtonPrevious4)
        End Select
    End Sub

    ''' <summary>
    ''' The slider position is stored as JPEGCompression by GetOptionControls.
    ''' </summary>
    Private Sub Slider_Thumb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slider_Thumb.ValueChanged
        Edit()
    End Sub

    ''' <summary>
    ''' Passes a web address rather than a help file to Help.ShowHelp, which opens that page.
    ''' </summary>
    Private Sub LabelExpired_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelExpired.Click
        System.Windows.Forms.Help.ShowHelp(Me, "http://www.vendor.example/download.htm")
    End Sub
End Class
