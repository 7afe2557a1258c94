Imports LorraVik.Controls
Namespace Dialogs
Partial Class RenameShop
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private WithEvents buttonCancel As LorraVik.Controls.SF4_Button
    Private WithEvents buttonRename As LorraVik.Controls.SF4_Button
    Private label_new_name As LorraVik.Controls.SF4_Label
    Private text_old_name As SF4_TextBox
    Private text_new_name As SF4_TextBox
    Private WithEvents timer1 As System.Windows.Forms.Timer
    Private errorProvider1 As System.Windows.Forms.ErrorProvider
    Private label_name As LorraVik.Controls.SF4_Label
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.errorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.text_new_name = New LorraVik.Controls.SF4_TextBox
        Me.text_old_name = New LorraVik.Controls.SF4_TextBox
        Me.buttonCancel = New LorraVik.Controls.SF4_Button
        Me.buttonRename = New LorraVik.Controls.SF4_Button
        Me.label_name = New LorraVik.Controls.SF4_Label
        Me.label_new_name = New LorraVik.Controls.SF4_Label
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errorProvider1
        '
        Me.errorProvider1.ContainerControl = Me
        '
        'text_new_name
        '
        Me.text_new_name.Location = New System.Drawing.Point(97, 37)
        Me.text_new_name.Name = "text_new_name"
        Me.text_new_name.OnPanel = False
        Me.text_new_name.Size = New System.Drawing.Size(176, 20)
        Me.text_new_name.TabIndex = 8
        '
        'text_old_name
        '
        Me.text_old_name.Enabled = False
        Me.text_old_name.Location = New System.Drawing.Point(97, 13)
        Me.text_old_name.Name = "text_old_name"
        Me.text_old_name.OnPanel = False
        Me.text_old_name.Size = New System.Drawing.Size(176, 20)
        Me.text_old_name.TabIndex = 7
        Me.text_old_name.Text = "shop name goes here"
        '
        'buttonCancel
        '
        Me.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonCancel.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(194, 61)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.OnPanel = False
        Me.buttonCancel.Size = New System.Drawing.Size(80, 24)
        Me.buttonCancel.TabIndex = 4
        Me.buttonCancel.text = "#&Cancel#"
        '
        'buttonRename
        '
        Me.buttonRename.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonRename.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.buttonRename.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonRename.Enabled = False
        Me.buttonRename.Location = New System.Drawing.Point(113, 61)
        Me.buttonRename.Name = "buttonRename"
        Me.buttonRename.OnPanel = False
        Me.buttonRename.Size = New System.Drawing.Size(80, 24)
        Me.buttonRename.TabIndex = 3
        Me.buttonRename.text = "#&Rename#"
        '
        'label_name
        '
        Me.label_name.BackColor = System.Drawing.Color.Transparent
        Me.label_name.Location = New System.Drawing.Point(9, 13)
        Me.label_name.Name = "label_name"
        Me.label_name.Size = New System.Drawing.Size(91, 24)
        Me.label_name.TabIndex = 5
        Me.label_name.Text = "#Current Name#"
        '
        'label_new_name
        '
        Me.label_new_name.BackColor = System.Drawing.Color.Transparent
        Me.label_new_name.Location = New System.Drawing.Point(9, 37)
        Me.label_new_name.Name = "label_new_name"
        Me.label_new_name.Size = New System.Drawing.Size(88, 24)
        Me.label_new_name.TabIndex = 6
        Me.label_new_name.Text = "#New Name#"
        '
        'RenameShop
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(278, 97)
        Me.ControlBox = False
        Me.Controls.Add(Me.text_new_name)
        Me.Controls.Add(Me.text_old_name)
        Me.Controls.Add(Me.buttonCancel)
        Me.Controls.Add(Me.label_new_name)
        Me.Controls.Add(Me.buttonRename)
        Me.Controls.Add(Me.label_name)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RenameShop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "#Rename Shop#"
        CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
End Namespace
