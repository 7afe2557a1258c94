Namespace Dialogs
Partial Class TaxAdd
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private label1 As LorraVik.Controls.SF4_Label
    Private label2 As LorraVik.Controls.SF4_Label
    Private Myname As LorraVik.Controls.SF4_TextBox
    Private errorProvider1 As System.Windows.Forms.ErrorProvider
    Private components As System.ComponentModel.IContainer
    Private helpProvider1 As System.Windows.Forms.HelpProvider
    Private imageList1 As System.Windows.Forms.ImageList
    Private WithEvents updateButton As LorraVik.Controls.SF4_Button
    Private WithEvents okButton As LorraVik.Controls.SF4_Button
    Private WithEvents lccancelbutton As LorraVik.Controls.SF4_Button
    Private errorTimerStart As System.Windows.Forms.Timer
    Private containerBarTaxAdd As DevComponents.DotNetBar.PanelEx
    Private containerBarClientPanel1 As DevComponents.DotNetBar.PanelEx
    Private WithEvents rate As LorraVik.Controls.SF4_NumericUpDown

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Myname = New LorraVik.Controls.SF4_TextBox
        Me.label1 = New LorraVik.Controls.SF4_Label
        Me.label2 = New LorraVik.Controls.SF4_Label
        Me.errorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errorTimerStart = New System.Windows.Forms.Timer(Me.components)
        Me.helpProvider1 = New System.Windows.Forms.HelpProvider
        Me.updateButton = New LorraVik.Controls.SF4_Button
        Me.lccancelbutton = New LorraVik.Controls.SF4_Button
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.okButton = New LorraVik.Controls.SF4_Button
        Me.rate = New LorraVik.Controls.SF4_NumericUpDown
        Me.containerBarTaxAdd = New DevComponents.DotNetBar.PanelEx
        Me.containerBarClientPanel1 = New DevComponents.DotNetBar.PanelEx
        CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.containerBarTaxAdd.SuspendLayout()
        Me.containerBarClientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Myname
        '
        Me.helpProvider1.SetHelpString(Me.Myname, "The name you wish to identify this tax item")
        Me.Myname.Location = New System.Drawing.Point(96, 8)
        Me.Myname.Name = "Myname"
        Me.helpProvider1.SetShowHelp(Me.Myname, True)
        Me.Myname.Size = New System.Drawing.Size(174, 20)
        Me.Myname.TabIndex = 0
        Me.Myname.UseFrameWork = False
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Location = New System.Drawing.Point(8, 8)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(80, 24)
        Me.label1.TabIndex = 3
        Me.label1.Text = "Tax Name"
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Location = New System.Drawing.Point(8, 32)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(88, 24)
        Me.label2.TabIndex = 3
        Me.label2.Text = "Tax Rate (in %)"
        '
        'errorProvider1
        '
        Me.errorProvider1.ContainerControl = Me
        '
        'updateButton
        '
        Me.updateButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.updateButton.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.updateButton.Enabled = False
        Me.helpProvider1.SetHelpString(Me.updateButton, "Applies any changes made")
        Me.updateButton.Location = New System.Drawing.Point(108, 56)
        Me.updateButton.Name = "updateButton"
        Me.helpProvider1.SetShowHelp(Me.updateButton, True)
        Me.updateButton.Size = New System.Drawing.Size(80, 24)
        Me.updateButton.TabIndex = 4
        Me.updateButton.text = "&Update"
        '
        'lccancelbutton
        '
        Me.lccancelbutton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.lccancelbutton.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.lccancelbutton.Location = New System.Drawing.Point(192, 56)
        Me.lccancelbutton.Name = "lccancelbutton"
        Me.helpProvider1.SetShowHelp(Me.lccancelbutton, True)
        Me.lccancelbutton.Size = New System.Drawing.Size(80, 24)
        Me.lccancelbutton.TabIndex = 3
        Me.lccancelbutton.text = "&Cancel"
        '
        'imageList1
        '
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'okButton
        '
        Me.okButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.okButton.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.okButton.Enabled = False
        Me.okButton.Location = New System.Drawing.Point(108, 56)
        Me.okButton.Name = "okButton"
        Me.okButton.Size = New System.Drawing.Size(80, 24)
        Me.okButton.TabIndex = 2
        Me.okButton.text = "&Add"
        '
        'rate
        '
        Me.rate.DecimalPlaces = 2
        Me.rate.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.rate.Location = New System.Drawing.Point(96, 32)
        Me.rate.Name = "rate"
        Me.rate.Size = New System.Drawing.Size(56, 20)
        Me.rate.TabIndex = 1
        Me.rate.UseFrameWork = False
        '
        'containerBarTaxAdd
        '
        Me.containerBarTaxAdd.Controls.Add(Me.containerBarClientPanel1)
        Me.containerBarTaxAdd.Location = New System.Drawing.Point(-2, -28)
        Me.containerBarTaxAdd.Name = "containerBarTaxAdd"
        Me.containerBarTaxAdd.Size = New System.Drawing.Size(290, 120)
        Me.containerBarTaxAdd.TabIndex = 5
        Me.containerBarTaxAdd.Text = "containerBar1"
        '
        'containerBarClientPanel1
        '
        Me.containerBarClientPanel1.Controls.Add(Me.label2)
        Me.containerBarClientPanel1.Controls.Add(Me.rate)
        Me.containerBarClientPanel1.Controls.Add(Me.okButton)
        Me.containerBarClientPanel1.Controls.Add(Me.label1)
        Me.containerBarClientPanel1.Controls.Add(Me.lccancelbutton)
        Me.containerBarClientPanel1.Controls.Add(Me.Myname)
        Me.containerBarClientPanel1.Controls.Add(Me.updateButton)
        Me.containerBarClientPanel1.Location = New System.Drawing.Point(2, 27)
        Me.containerBarClientPanel1.Name = "containerBarClientPanel1"
        Me.containerBarClientPanel1.Size = New System.Drawing.Size(286, 91)
        Me.containerBarClientPanel1.TabIndex = 0
        '
        'TaxAdd
        '
        Me.AcceptButton = Me.okButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(278, 82)
        Me.ControlBox = False
        Me.Controls.Add(Me.containerBarTaxAdd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(278, 82)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(278, 82)
        Me.Name = "TaxAdd"
        Me.helpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tax Add"
        CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.containerBarTaxAdd.ResumeLayout(False)
        Me.containerBarClientPanel1.ResumeLayout(False)
        Me.containerBarClientPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
