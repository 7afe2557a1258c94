Namespace Dialogs.ShowOnce
    Partial Class ShowWarning
        Inherits DevComponents.DotNetBar.Office2007Form

        Private errorProvider1 As System.Windows.Forms.ErrorProvider
        Private WithEvents buttonOk As LorraVik.Controls.SF4_Button
        Private containerBar1 As DevComponents.DotNetBar.PanelEx
        Private containerBarClientPanel1 As DevComponents.DotNetBar.PanelEx
        Private checkShowAgain As System.Windows.Forms.CheckBox
        Private label_message1 As System.Windows.Forms.Label
        Private pictureInfo As System.Windows.Forms.PictureBox
        Private label_message2 As System.Windows.Forms.Label
        Private components As System.ComponentModel.IContainer

        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)

        End Sub

        Private Sub InitializeComponent()

            Me.components = New System.ComponentModel.Container
            Me.errorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
            Me.containerBar1 = New DevComponents.DotNetBar.PanelEx
            Me.containerBarClientPanel1 = New DevComponents.DotNetBar.PanelEx
            Me.label_message2 = New System.Windows.Forms.Label
            Me.pictureInfo = New System.Windows.Forms.PictureBox
            Me.checkShowAgain = New System.Windows.Forms.CheckBox
            Me.label_message1 = New System.Windows.Forms.Label
            Me.buttonOk = New LorraVik.Controls.SF4_Button
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.containerBar1.SuspendLayout()
            Me.containerBarClientPanel1.SuspendLayout()
            CType(Me.pictureInfo, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'errorProvider1
            '
            Me.errorProvider1.ContainerControl = Me
            '
            'containerBar1
            '
            Me.containerBar1.Controls.Add(Me.containerBarClientPanel1)
            Me.containerBar1.Location = New System.Drawing.Point(-2, 0)
            Me.containerBar1.Name = "containerBar1"
            Me.containerBar1.Size = New System.Drawing.Size(390, 156)
            Me.containerBar1.TabIndex = 45
            Me.containerBar1.Text = "containerBar1"
            '
            'containerBarClientPanel1
            '
            Me.containerBarClientPanel1.Controls.Add(Me.label_message2)
            Me.containerBarClientPanel1.Controls.Add(Me.pictureInfo)
            Me.containerBarClientPanel1.Controls.Add(Me.checkShowAgain)
            Me.containerBarClientPanel1.Controls.Add(Me.label_message1)
            Me.containerBarClientPanel1.Controls.Add(Me.buttonOk)
            Me.containerBarClientPanel1.Location = New System.Drawing.Point(2, 27)
            Me.containerBarClientPanel1.Name = "containerBarClientPanel1"
            Me.containerBarClientPanel1.Size = New System.Drawing.Size(386, 127)
            Me.containerBarClientPanel1.TabIndex = 0
            '
            'label_message2
            '
            Me.label_message2.BackColor = System.Drawing.Color.Transparent
            Me.label_message2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.label_message2.Location = New System.Drawing.Point(64, 52)
            Me.label_message2.Name = "label_message2"
            Me.label_message2.Size = New System.Drawing.Size(312, 38)
            Me.label_message2.TabIndex = 7
            '
            'pictureInfo
            '
            Me.pictureInfo.BackColor = System.Drawing.Color.Transparent
            Me.pictureInfo.Location = New System.Drawing.Point(8, 8)
            Me.pictureInfo.Name = "pictureInfo"
            Me.pictureInfo.Size = New System.Drawing.Size(48, 48)
            Me.pictureInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Me.pictureInfo.TabIndex = 6
            Me.pictureInfo.TabStop = False
            '
            'checkShowAgain
            '
            Me.checkShowAgain.BackColor = System.Drawing.Color.Transparent
            Me.checkShowAgain.Checked = True
            Me.checkShowAgain.CheckState = System.Windows.Forms.CheckState.Checked
            Me.checkShowAgain.Location = New System.Drawing.Point(8, 94)
            Me.checkShowAgain.Name = "checkShowAgain"
            Me.checkShowAgain.Size = New System.Drawing.Size(280, 16)
            Me.checkShowAgain.TabIndex = 5
            Me.checkShowAgain.Text = "#Show this warning again#"
            Me.checkShowAgain.UseVisualStyleBackColor = False
            '
            'label_message1
            '
            Me.label_message1.BackColor = System.Drawing.Color.Transparent
            Me.label_message1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.label_message1.Location = New System.Drawing.Point(64, 8)
            Me.label_message1.Name = "label_message1"
            Me.label_message1.Size = New System.Drawing.Size(312, 40)
            Me.label_message1.TabIndex = 4
            '
            'buttonOk
            '
            Me.buttonOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonOk.ColorScheme.DockSiteBackColorGradientAngle = 0
            Me.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.buttonOk.Location = New System.Drawing.Point(296, 92)
            Me.buttonOk.Name = "buttonOk"
            Me.buttonOk.OnPanel = False
            Me.buttonOk.Size = New System.Drawing.Size(80, 24)
            Me.buttonOk.TabIndex = 3
            Me.buttonOk.text = "#&OK#"
            '
            'ShowWarning
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(378, 155)
            Me.Controls.Add(Me.containerBar1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "ShowWarning"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "#Save Status Warning#"
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.containerBar1.ResumeLayout(False)
            Me.containerBarClientPanel1.ResumeLayout(False)
            CType(Me.pictureInfo, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
