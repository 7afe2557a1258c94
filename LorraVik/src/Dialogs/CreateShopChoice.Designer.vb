Namespace Dialogs

    Partial Public Class CreateShopChoice
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Private errorProvider1 As System.Windows.Forms.ErrorProvider
        Private containerBar1 As DevComponents.DotNetBar.PanelEx
        Private containerBarClientPanel1 As DevComponents.DotNetBar.PanelEx
        Private WithEvents buttonCreate As LorraVik.Controls.SF4_Button
        Private radio_shop_csv As LorraVik.Controls.SF4_RadioButton
        Private radio_shop_wizard As LorraVik.Controls.SF4_RadioButton
        Private label_shop_csv As LorraVik.Controls.SF4_Label
        Private label_shop_wizard As LorraVik.Controls.SF4_Label
        Private components As System.ComponentModel.IContainer
        Private WithEvents buttonCancel As LorraVik.Controls.SF4_Button

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
            Me.radio_shop_csv = New LorraVik.Controls.SF4_RadioButton
            Me.radio_shop_wizard = New LorraVik.Controls.SF4_RadioButton
            Me.label_shop_csv = New LorraVik.Controls.SF4_Label
            Me.buttonCancel = New LorraVik.Controls.SF4_Button
            Me.buttonCreate = New LorraVik.Controls.SF4_Button
            Me.label_shop_wizard = New LorraVik.Controls.SF4_Label
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.containerBar1.SuspendLayout()
            Me.containerBarClientPanel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'errorProvider1
            '
            Me.errorProvider1.ContainerControl = Me
            '
            'containerBar1
            '
            Me.containerBar1.Controls.Add(Me.containerBarClientPanel1)
            Me.containerBar1.Location = New System.Drawing.Point(-2, -28)
            Me.containerBar1.Name = "containerBar1"
            Me.containerBar1.Size = New System.Drawing.Size(284, 150)
            Me.containerBar1.TabIndex = 44
            Me.containerBar1.Text = "containerBar1"
            '
            'containerBarClientPanel1
            '
            Me.containerBarClientPanel1.Controls.Add(Me.radio_shop_csv)
            Me.containerBarClientPanel1.Controls.Add(Me.radio_shop_wizard)
            Me.containerBarClientPanel1.Controls.Add(Me.label_shop_csv)
            Me.containerBarClientPanel1.Controls.Add(Me.buttonCancel)
            Me.containerBarClientPanel1.Controls.Add(Me.buttonCreate)
            Me.containerBarClientPanel1.Controls.Add(Me.label_shop_wizard)
            Me.containerBarClientPanel1.Location = New System.Drawing.Point(2, 27)
            Me.containerBarClientPanel1.Name = "containerBarClientPanel1"
            Me.containerBarClientPanel1.Size = New System.Drawing.Size(280, 166)
            Me.containerBarClientPanel1.TabIndex = 0
            '
            'radio_shop_csv
            '
            Me.radio_shop_csv.BackColor = System.Drawing.Color.Transparent
            Me.radio_shop_csv.Location = New System.Drawing.Point(8, 75)
            Me.radio_shop_csv.Name = "radio_shop_csv"
            Me.radio_shop_csv.OnPanel = False
            Me.radio_shop_csv.Size = New System.Drawing.Size(240, 16)
            Me.radio_shop_csv.TabIndex = 144
            Me.radio_shop_csv.Text = "#Use Comma Separated Values (.csv)#"
            Me.radio_shop_csv.UseFrameWork = False
            Me.radio_shop_csv.UseVisualStyleBackColor = False
            '
            'radio_shop_wizard
            '
            Me.radio_shop_wizard.BackColor = System.Drawing.Color.Transparent
            Me.radio_shop_wizard.Checked = True
            Me.radio_shop_wizard.Location = New System.Drawing.Point(8, 35)
            Me.radio_shop_wizard.Name = "radio_shop_wizard"
            Me.radio_shop_wizard.OnPanel = False
            Me.radio_shop_wizard.Size = New System.Drawing.Size(248, 16)
            Me.radio_shop_wizard.TabIndex = 143
            Me.radio_shop_wizard.TabStop = True
            Me.radio_shop_wizard.Text = "#Use Shop Create Wizard#"
            Me.radio_shop_wizard.UseFrameWork = False
            Me.radio_shop_wizard.UseVisualStyleBackColor = False
            '
            'label_shop_csv
            '
            Me.label_shop_csv.BackColor = System.Drawing.Color.Transparent
            Me.label_shop_csv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.label_shop_csv.Location = New System.Drawing.Point(8, 59)
            Me.label_shop_csv.Name = "label_shop_csv"
            Me.label_shop_csv.Size = New System.Drawing.Size(152, 16)
            Me.label_shop_csv.TabIndex = 142
            Me.label_shop_csv.Tag = "p17"
            Me.label_shop_csv.Text = "#Use CSV file#"
            '
            'buttonCancel
            '
            Me.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonCancel.ColorScheme.DockSiteBackColorGradientAngle = 0
            Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.buttonCancel.Location = New System.Drawing.Point(200, 99)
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
            Me.buttonCreate.Location = New System.Drawing.Point(120, 99)
            Me.buttonCreate.Name = "buttonCreate"
            Me.buttonCreate.OnPanel = False
            Me.buttonCreate.Size = New System.Drawing.Size(80, 24)
            Me.buttonCreate.TabIndex = 140
            Me.buttonCreate.text = "&Create"
            '
            'label_shop_wizard
            '
            Me.label_shop_wizard.BackColor = System.Drawing.Color.Transparent
            Me.label_shop_wizard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.label_shop_wizard.Location = New System.Drawing.Point(8, 19)
            Me.label_shop_wizard.Name = "label_shop_wizard"
            Me.label_shop_wizard.Size = New System.Drawing.Size(184, 16)
            Me.label_shop_wizard.TabIndex = 139
            Me.label_shop_wizard.Tag = "p17"
            Me.label_shop_wizard.Text = "#Create New Shop#"
            '
            'CreateShopChoice
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(278, 132)
            Me.ControlBox = False
            Me.Controls.Add(Me.containerBar1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "CreateShopChoice"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "#Create Shop#"
            CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.containerBar1.ResumeLayout(False)
            Me.containerBarClientPanel1.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
