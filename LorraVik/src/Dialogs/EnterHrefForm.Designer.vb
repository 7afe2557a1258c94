Namespace Dialogs

    Partial Public Class EnterHrefForm
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Private label_href_text As LorraVik.Controls.SF4_Label
        Private label_href_link As LorraVik.Controls.SF4_Label
        Private text_href_text As LorraVik.Controls.SF4_TextBox
        Private text_href_link As LorraVik.Controls.SF4_TextBox
        Private buttonAdd As LorraVik.Controls.SF4_Button
        Private buttonCancel As LorraVik.Controls.SF4_Button
        Private components As System.ComponentModel.IContainer

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.label_href_text = New LorraVik.Controls.SF4_Label
            Me.label_href_link = New LorraVik.Controls.SF4_Label
            Me.text_href_text = New LorraVik.Controls.SF4_TextBox
            Me.text_href_link = New LorraVik.Controls.SF4_TextBox
            Me.buttonAdd = New LorraVik.Controls.SF4_Button
            Me.buttonCancel = New LorraVik.Controls.SF4_Button
            Me.SuspendLayout()
            '
            'label_href_text
            '
            Me.label_href_text.BackColor = System.Drawing.Color.Transparent
            Me.label_href_text.Location = New System.Drawing.Point(9, 16)
            Me.label_href_text.Name = "label_href_text"
            Me.label_href_text.Size = New System.Drawing.Size(88, 20)
            Me.label_href_text.TabIndex = 4
            Me.label_href_text.Text = "Link text"
            '
            'label_href_link
            '
            Me.label_href_link.BackColor = System.Drawing.Color.Transparent
            Me.label_href_link.Location = New System.Drawing.Point(9, 42)
            Me.label_href_link.Name = "label_href_link"
            Me.label_href_link.Size = New System.Drawing.Size(88, 20)
            Me.label_href_link.TabIndex = 5
            Me.label_href_link.Text = "Link address"
            '
            'text_href_text
            '
            Me.text_href_text.Location = New System.Drawing.Point(97, 13)
            Me.text_href_text.Name = "text_href_text"
            Me.text_href_text.OnPanel = False
            Me.text_href_text.Size = New System.Drawing.Size(264, 20)
            Me.text_href_text.TabIndex = 0
            '
            'text_href_link
            '
            Me.text_href_link.Location = New System.Drawing.Point(97, 39)
            Me.text_href_link.Name = "text_href_link"
            Me.text_href_link.OnPanel = False
            Me.text_href_link.Size = New System.Drawing.Size(264, 20)
            Me.text_href_link.TabIndex = 1
            '
            'buttonAdd
            '
            Me.buttonAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonAdd.DialogResult = System.Windows.Forms.DialogResult.Yes
            Me.buttonAdd.Location = New System.Drawing.Point(195, 67)
            Me.buttonAdd.Name = "buttonAdd"
            Me.buttonAdd.OnPanel = False
            Me.buttonAdd.Size = New System.Drawing.Size(80, 24)
            Me.buttonAdd.TabIndex = 2
            Me.buttonAdd.text = "&Add"
            '
            'buttonCancel
            '
            Me.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.buttonCancel.Location = New System.Drawing.Point(281, 67)
            Me.buttonCancel.Name = "buttonCancel"
            Me.buttonCancel.OnPanel = False
            Me.buttonCancel.Size = New System.Drawing.Size(80, 24)
            Me.buttonCancel.TabIndex = 3
            Me.buttonCancel.text = "&Cancel"
            '
            'EnterHrefForm
            '
            Me.AcceptButton = Me.buttonAdd
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.CancelButton = Me.buttonCancel
            Me.ClientSize = New System.Drawing.Size(372, 100)
            Me.ControlBox = False
            Me.Controls.Add(Me.text_href_text)
            Me.Controls.Add(Me.text_href_link)
            Me.Controls.Add(Me.buttonAdd)
            Me.Controls.Add(Me.buttonCancel)
            Me.Controls.Add(Me.label_href_text)
            Me.Controls.Add(Me.label_href_link)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "EnterHrefForm"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "External Link"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class

End Namespace
