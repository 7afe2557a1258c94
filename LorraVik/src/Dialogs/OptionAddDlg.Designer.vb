Namespace Dialogs
    Partial Class OptionAdd

        Private errorProvider1 As System.Windows.Forms.ErrorProvider
        Private rate As System.Windows.Forms.NumericUpDown
        Private Myname As System.Windows.Forms.TextBox

        Private WithEvents buttonCancel As LorraVik.Controls.SF4_Button
        Private WithEvents buttonOk As LorraVik.Controls.SF4_Button
        Private label_adjustment As System.Windows.Forms.Label
        Private components As System.ComponentModel.IContainer
        Private label_name As System.Windows.Forms.Label

        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container

            Me.errorProvider1 = New System.Windows.Forms.ErrorProvider(components)

            Me.rate = New System.Windows.Forms.NumericUpDown
            Me.buttonCancel = New LorraVik.Controls.SF4_Button
            Me.buttonOk = New LorraVik.Controls.SF4_Button
            Me.Myname = New System.Windows.Forms.TextBox
            Me.label_name = New System.Windows.Forms.Label
            Me.label_adjustment = New System.Windows.Forms.Label
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.rate, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'errorProvider1
            '
            Me.errorProvider1.ContainerControl = Me
            '
            'rate
            '
            Me.rate.DecimalPlaces = 2
            Me.rate.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
            Me.rate.Location = New System.Drawing.Point(97, 42)
            Me.rate.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
            Me.rate.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
            Me.rate.Name = "rate"
            Me.rate.Size = New System.Drawing.Size(56, 20)
            Me.rate.TabIndex = 2
            '
            'buttonCancel
            '
            Me.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonCancel.ColorScheme.DockSiteBackColorGradientAngle = 0
            Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.buttonCancel.Location = New System.Drawing.Point(178, 68)
            Me.buttonCancel.Name = "buttonCancel"
            Me.buttonCancel.OnPanel = False
            Me.buttonCancel.Size = New System.Drawing.Size(80, 24)
            Me.buttonCancel.TabIndex = 4
            Me.buttonCancel.text = "#&Cancel#"
            '
            'buttonOk
            '
            Me.buttonOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonOk.ColorScheme.DockSiteBackColorGradientAngle = 0
            Me.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.buttonOk.Enabled = False
            Me.buttonOk.Location = New System.Drawing.Point(97, 68)
            Me.buttonOk.Name = "buttonOk"
            Me.buttonOk.OnPanel = False
            Me.buttonOk.Size = New System.Drawing.Size(80, 24)
            Me.buttonOk.TabIndex = 3
            Me.buttonOk.text = "#&Add#"
            '
            'Myname
            '
            Me.Myname.Location = New System.Drawing.Point(97, 18)
            Me.Myname.Name = "Myname"
            Me.Myname.Size = New System.Drawing.Size(174, 20)
            Me.Myname.TabIndex = 1
            '
            'label_name
            '
            Me.label_name.BackColor = System.Drawing.Color.Transparent
            Me.label_name.Location = New System.Drawing.Point(9, 18)
            Me.label_name.Name = "label_name"
            Me.label_name.Size = New System.Drawing.Size(88, 24)
            Me.label_name.TabIndex = 5
            Me.label_name.Text = "#Option Name#"
            '
            'label_adjustment
            '
            Me.label_adjustment.BackColor = System.Drawing.Color.Transparent
            Me.label_adjustment.Location = New System.Drawing.Point(9, 42)
            Me.label_adjustment.Name = "label_adjustment"
            Me.label_adjustment.Size = New System.Drawing.Size(88, 24)
            Me.label_adjustment.TabIndex = 6
            Me.label_adjustment.Text = "#Adjustment#"
            '
            'OptionAdd
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(278, 98)
            Me.ControlBox = False
            Me.Controls.Add(Me.rate)
            Me.Controls.Add(Me.buttonCancel)
            Me.Controls.Add(Me.label_name)
            Me.Controls.Add(Me.buttonOk)
            Me.Controls.Add(Me.label_adjustment)
            Me.Controls.Add(Me.Myname)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "OptionAdd"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "#Option Add#"
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.rate, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
