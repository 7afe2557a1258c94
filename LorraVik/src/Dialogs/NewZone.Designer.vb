Namespace Dialogs

    Partial Public Class NewZone
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Private errorProvider1 As System.Windows.Forms.ErrorProvider
        Private label_zone_name As LorraVik.Controls.SF4_Label
        Private myname As LorraVik.Controls.SF4_TextBox
        Private buttonCreate As LorraVik.Controls.SF4_Button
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
            Me.errorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
            Me.myname = New LorraVik.Controls.SF4_TextBox
            Me.buttonCancel = New LorraVik.Controls.SF4_Button
            Me.buttonCreate = New LorraVik.Controls.SF4_Button
            Me.label_zone_name = New LorraVik.Controls.SF4_Label
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'errorProvider1
            '
            Me.errorProvider1.ContainerControl = Me
            '
            'myname
            '
            Me.myname.Location = New System.Drawing.Point(19, 43)
            Me.myname.Name = "myname"
            Me.myname.OnPanel = False
            Me.myname.Size = New System.Drawing.Size(264, 20)
            Me.myname.TabIndex = 0
            Me.myname.UseFrameWork = False
            '
            'buttonCancel
            '
            Me.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonCancel.ColorScheme.DockSiteBackColorGradientAngle = 0
            Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.buttonCancel.Location = New System.Drawing.Point(208, 69)
            Me.buttonCancel.Name = "buttonCancel"
            Me.buttonCancel.OnPanel = False
            Me.buttonCancel.Size = New System.Drawing.Size(80, 24)
            Me.buttonCancel.TabIndex = 141
            Me.buttonCancel.text = "&Cancel"
            '
            'buttonCreate
            '
            Me.buttonCreate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonCreate.ColorScheme.DockSiteBackColorGradientAngle = 0
            Me.buttonCreate.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.buttonCreate.Enabled = False
            Me.buttonCreate.Location = New System.Drawing.Point(122, 69)
            Me.buttonCreate.Name = "buttonCreate"
            Me.buttonCreate.OnPanel = False
            Me.buttonCreate.Size = New System.Drawing.Size(80, 24)
            Me.buttonCreate.TabIndex = 140
            Me.buttonCreate.text = "&Create"
            '
            'label_zone_name
            '
            Me.label_zone_name.BackColor = System.Drawing.Color.Transparent
            Me.label_zone_name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.label_zone_name.Location = New System.Drawing.Point(16, 21)
            Me.label_zone_name.Name = "label_zone_name"
            Me.label_zone_name.Size = New System.Drawing.Size(152, 16)
            Me.label_zone_name.TabIndex = 139
            Me.label_zone_name.Tag = "p17"
            Me.label_zone_name.Text = "#New Zone Name#"
            '
            'NewZone
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(296, 102)
            Me.ControlBox = False
            Me.Controls.Add(Me.myname)
            Me.Controls.Add(Me.buttonCancel)
            Me.Controls.Add(Me.label_zone_name)
            Me.Controls.Add(Me.buttonCreate)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "NewZone"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "#New Zone#"
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class

End Namespace
