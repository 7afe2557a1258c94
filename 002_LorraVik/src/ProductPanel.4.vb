Imports System.Windows.Forms
Imports LorraVik.Classes

Partial Public Class ProductPanel
    Inherits System.Windows.Forms.UserControl

#Region "Class Variables"

#End Region

#Region "DOM Sections"

#Region "Option Handling"

    Private Sub SaveOption(ByVal _position As Integer)
        Me.CurrentSelectedOption.Name = Me.text_option_name.Text
        Me.CurrentSelectedOption.Excluded = Me.check_exclude_option.Checked
        ' True only when the last combo entry is selected, which marks a custom list. With no
        ' items and nothing selected both sides are -1, so this is also True.
        Me.CurrentSelectedOption.CustomList = (Me.combo_option_selection.SelectedIndex = Me.combo_option_selection.Items.Count - 1)

        If Me.CurrentSelectedOption.CustomList Then
            'Reset the list of options
            If Not IsNothing(Me.CurrentSelectedOption.Options) Then
                ' Clearing keeps the same KeyedList instance, so any other holder of that list
                ' sees the new values.
                Me.CurrentSelectedOption.Options.Clear()
            Else
                Me.CurrentSelectedOption.Options = New PelradexLibrary.Collections.KeyedList
            End If
            For Each item As ListViewItem In Me.list_option_items.Items
                ' Each row must have a second column. The first column is the key and the second
                ' is the value.
                Me.CurrentSelectedOption.Options.Add(item.Text, item.SubItems(1).Text)
            Next

        Else
            ' A non-custom option keeps no list of values.
            Me.CurrentSelectedOption.Options = Nothing
        End If


        ' The option fields must be filled in before this call, because the product takes the
        ' whole object at this position.
        Me.Product.UpdateOption(Me.CurrentSelectedOption, _position)

        Me.UpdateOptionsLabels()

    End Sub

    Private Sub UpdateOptions()
        Dim str As String = ""
        If Me.CurrentSelectedOption.CustomList Then
            ' A custom list takes priority over the name and always shows as "<Custom>".
            str = str & "<Custom>"
        Else
            str = Me.CurrentSelectedOption.Name
        End If
        ' An empty name shows as "<None>" so that it can still match a combo entry.
        If str = "" Then
            str = "<None>"
        End If

        'Code to persist a selected option in the combobox
        If (Me.combo_option_selection.Text = str) Then
            UpdateCombo(Me.combo_option_selection)
        Else
            ' The loop does not stop at a match, so the last matching entry wins. With no match
            ' the selection is left unchanged.
            For Each obj As Object In Me.combo_option_selection.Items
                If obj.ToString = str Then
                    Me.combo_option_selection.SelectedItem = obj
                End If
            Next
        End If
    End Sub

#End Region

#Region "PictureBox"

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' CenterImage marks the reduced view, so a click switches between the reduced and full
        ' views.
        If (Me.viewimage.SizeMode = PictureBoxSizeMode.CenterImage) Then
            Me.ShowFullImage()
        Else
            Me.ResetImage()
        End If
    End Sub

    Private Sub ShowFullImage()
        ' AutoSize grows the box to the image's own pixel size.
        Me.viewimage.SizeMode = PictureBoxSizeMode.AutoSize

        ' The Resize handler is called directly with Nothing arguments, so it must not read sender
        ' or e.
        Me.PictureBox1_Resize(Nothing, Nothing)

    End Sub

    Private Sub ResetImage()
        ' The mode must change before the size is set, because AutoSize would override a fixed
        ' size.
        Me.viewimage.SizeMode = PictureBoxSizeMode.CenterImage
        Me.viewimage.Size = New System.Drawing.Size(272, 234)

        Me.PictureBox1_Resize(Nothing, Nothing)
    End Sub

    Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        Me.ShowFullImage()
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Me.ResetImage()
    End Sub

    Private Sub PictureBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Resize


    End Sub

    Private Sub combo_related_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_1.SelectedIndexChanged
        ' SelectedItem must not be Nothing here, since ToString is called on it. The display text
        ' is mapped back to the product key.
        Dim _type As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        ' The combo's Tag holds the product key, not the display text.
        sender.tag = _type
        Edit()
    End Sub
    Private Sub combo_related_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_2.SelectedIndexChanged
        Dim _type As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _type
        Edit()
    End Sub
    Private Sub combo_related_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_3.SelectedIndexChanged
        Dim _type As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _type
        Edit()
    End Sub
    Private Sub combo_related_4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_4.SelectedIndexChanged
        Dim _type As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _type
        Edit()
    End Sub
    Private Sub combo_related_5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_5.SelectedIndexChanged
        Dim _type As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _type
        Edit()
    End Sub
    Private Sub combo_related_6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_related_6.SelectedIndexChanged
        Dim _type As String = GoApplication.AllProducts.ReturnKey(sender.SelectedItem.ToString())
        sender.tag = _type
        Edit()
    End Sub

#End Region

#Region "Embedded Images"
    Private Sub buttonImage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImage2.Click
        ' The dialog opens in the folder saved the last time an image was picked.
        OFDImage.InitialDirectory = ShopHelper.GetAttributeFromXML(Application.StartupPath & "\config\persist.xml", "/persist/last_image_path", "path")
        OFDImage.Filter = "Picture Files|*.jpg; *.png; *.bmp; *.gif|JPG Files (*.jpg)|*.jpg|PNG Files(*.png)|*.png|Bitmap Files (*.bmp)|*.bmp|GIF Files (*.gif)|*.gif"
        OFDImage.FilterIndex = 1
        ' Restores the process's current directory after the dialog closes.
        OFDImage.RestoreDirectory = True

        If (OFDImage.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' Saves only the folder. For example, C:\pics\shoe.jpg stores C:\pics.
            GlobalSettingsData.SetLastImagePath(OFDImage.FileName.Substring(0, OFDImage.FileName.LastIndexOf("\")))

            Dim temp As String = OFDImage.FileName
            Me.TextImage2.Text = temp
            ' A default alt text is set only when the box is empty, so the user's own text is
            ' kept. For example, C:\pics\shoe.jpg gives "shoe.jpg".
            If (Me.TextAltImage2.Text.Equals("")) Then
                Me.TextAltImage2.Text = temp.Remove(0, temp.LastIndexOf("\") + 1)
            End If
        End If
    End Sub

    Private Sub buttonImage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImage3.Click
        OFDImage.InitialDirectory = ShopHelper.GetAttributeFromXML(Application.StartupPath & "\config\persist.xml", "/persist/last_image_path", "path")
        OFDImage.Filter = "Picture Files|*.jpg; *.png; *.bmp; *.gif|JPG Files (*.jpg)|*.jpg|PNG Files(*.png)|*.png|Bitmap Files (*.bmp)|*.bmp|GIF Files (*.gif)|*.gif"
        OFDImage.FilterIndex = 1
        OFDImage.RestoreDirectory = True

        If (OFDImage.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            GlobalSettingsData.SetLastImagePath(OFDImage.FileName.Substring(0, OFDImage.FileName.LastIndexOf("\")))

            Dim temp As String = OFDImage.FileName
            Me.TextImage3.Text = temp
            If (Me.TextAltImage3.Text.Equals("")) Then
                Me.TextAltImage3.Text = temp.Remove(0, temp.LastIndexOf("\") + 1)
            End If
        End If
    End Sub

    Private Sub SF4_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SF4_Button1.Click
        ' Clearing the alt text as well lets the next pick fill in a fresh default.
        Me.TextImage2.Text = ""
        Me.TextAltImage2.Text = ""
    End Sub

    Private Sub SF4_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SF4_Button2.Click
        Me.TextImage3.Text = ""
        Me.TextAltImage3.Text = ""
    End Sub

#End Region
#End Region

#Region "Data handling"

    ' Delegates for the modifying/saving/closing events...
    Public Delegate Sub PostEditEventHandler()
    Public Delegate Sub PostSaveEventHandler()
    ''' <summary>
    ''' The ByRef flag lets a handler set llok to veto the step.
    ''' </summary>
    Public Delegate Sub PreCloseFormEventHandler(ByRef llok As Boolean)
    Public Delegate Sub PreEditEventHandler(ByRef llok As Boolean)
    Public Delegate Sub PreSaveEventHandler(ByRef llok As Boolean)
    Public Delegate Sub SaveEventHandler(ByRef llok As Boolean)

#End Region

End Class
