Imports DevComponents.DotNetBar
Imports LorraVik.Controls

Namespace Dialogs
Partial Class AddLinkDialog
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private groupBox1 As SF4_GroupBox
    Private okButton As LorraVik.Controls.SF4_Button
    Private lccancelbutton As LorraVik.Controls.SF4_Button
    Private linkTypeLabel As LorraVik.Controls.SF4_Label
    Private label2 As LorraVik.Controls.SF4_Label
    Private WithEvents typeHTTP As SF4_RadioButton
    Private WithEvents typeMAILTO As SF4_RadioButton
    Private errorProvider1 As ErrorProvider
    Private linkText As SF4_TextBox
    Private label1 As LorraVik.Controls.SF4_Label
    Private WithEvents openWindowCheck As SF4_CheckBox
    Private components As System.ComponentModel.IContainer
    Private urlText As SF4_TextBox

#Region "Component Designer generated code"
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.groupBox1 = New LorraVik.Controls.SF4_GroupBox
        Me.openWindowCheck = New LorraVik.Controls.SF4_CheckBox
        Me.linkText = New LorraVik.Controls.SF4_TextBox
        Me.label1 = New LorraVik.Controls.SF4_Label
        Me.urlText = New LorraVik.Controls.SF4_TextBox
        Me.typeMAILTO = New LorraVik.Controls.SF4_RadioButton
        Me.typeHTTP = New LorraVik.Controls.SF4_RadioButton
        Me.label2 = New LorraVik.Controls.SF4_Label
        Me.linkTypeLabel = New LorraVik.Controls.SF4_Label
        Me.okButton = New LorraVik.Controls.SF4_Button
        Me.lccancelbutton = New LorraVik.Controls.SF4_Button
        Me.errorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.groupBox1.SuspendLayout()
        CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.openWindowCheck)
        Me.groupBox1.Controls.Add(Me.linkText)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Controls.Add(Me.urlText)
        Me.groupBox1.Controls.Add(Me.typeMAILTO)
        Me.groupBox1.Controls.Add(Me.typeHTTP)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.linkTypeLabel)
        Me.groupBox1.Location = New System.Drawing.Point(8, 8)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(312, 124)
        Me.groupBox1.TabIndex = 0
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Hyperlink Information"
        '
        'openWindowCheck
        '
        Me.openWindowCheck.Location = New System.Drawing.Point(8, 100)
        Me.openWindowCheck.Name = "openWindowCheck"
        Me.openWindowCheck.OnPanel = False
        Me.openWindowCheck.Size = New System.Drawing.Size(168, 16)
        Me.openWindowCheck.TabIndex = 7
        Me.openWindowCheck.Text = "Open in a new window"
        Me.openWindowCheck.UseFrameWork = False
        '
        'linkText
        '
        Me.linkText.Location = New System.Drawing.Point(64, 72)
        Me.linkText.Name = "linkText"
        Me.linkText.OnPanel = False
        Me.linkText.Size = New System.Drawing.Size(240, 20)
        Me.linkText.TabIndex = 6
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(8, 74)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(80, 16)
        Me.label1.TabIndex = 5
        Me.label1.Text = "Link Text"
        '
        'urlText
        '
        Me.urlText.Location = New System.Drawing.Point(64, 40)
        Me.urlText.Name = "urlText"
        Me.urlText.OnPanel = False
        Me.urlText.Size = New System.Drawing.Size(240, 20)
        Me.urlText.TabIndex = 4
        Me.urlText.Text = "http://www.site.example"
        '
        'typeMAILTO
        '
        Me.typeMAILTO.Location = New System.Drawing.Point(136, 16)
        Me.typeMAILTO.Name = "typeMAILTO"
        Me.typeMAILTO.OnPanel = False
        Me.typeMAILTO.Size = New System.Drawing.Size(104, 16)
        Me.typeMAILTO.TabIndex = 3
        Me.typeMAILTO.Text = "MailTo"
        Me.typeMAILTO.UseFrameWork = False
        '
        'typeHTTP
        '
        Me.typeHTTP.Checked = True
        Me.typeHTTP.Location = New System.Drawing.Point(64, 16)
        Me.typeHTTP.Name = "typeHTTP"
        Me.typeHTTP.OnPanel = False
        Me.typeHTTP.Size = New System.Drawing.Size(104, 16)
        Me.typeHTTP.TabIndex = 2
        Me.typeHTTP.TabStop = True
        Me.typeHTTP.Text = "HTTP"
        Me.typeHTTP.UseFrameWork = False
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(8, 48)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(80, 16)
        Me.label2.TabIndex = 1
        Me.label2.Text = "http://"
        '
        'linkTypeLabel
        '
        Me.linkTypeLabel.Location = New System.Drawing.Point(16, 20)
        Me.linkTypeLabel.Name = "linkTypeLabel"
        Me.linkTypeLabel.Size = New System.Drawing.Size(48, 16)
        Me.linkTypeLabel.TabIndex = 0
        Me.linkTypeLabel.Text = "Type"
        '
        'okButton
        '
        Me.okButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.okButton.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.okButton.Enabled = False
        Me.okButton.Location = New System.Drawing.Point(328, 80)
        Me.okButton.Name = "okButton"
        Me.okButton.OnPanel = False
        Me.okButton.Size = New System.Drawing.Size(56, 24)
        Me.okButton.TabIndex = 1
        Me.okButton.text = "OK"
        '
        'lccancelbutton
        '
        Me.lccancelbutton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.lccancelbutton.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.lccancelbutton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.lccancelbutton.Location = New System.Drawing.Point(328, 108)
        Me.lccancelbutton.Name = "lccancelbutton"
        Me.lccancelbutton.OnPanel = False
        Me.lccancelbutton.Size = New System.Drawing.Size(56, 24)
        Me.lccancelbutton.TabIndex = 2
        Me.lccancelbutton.text = "Cancel"
        '
        'errorProvider1
        '
        Me.errorProvider1.ContainerControl = Me
        '
        'AddLinkDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 142)
        Me.ControlBox = False
        Me.Controls.Add(Me.lccancelbutton)
        Me.Controls.Add(Me.okButton)
        Me.Controls.Add(Me.groupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddLinkDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hyperlink"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        CType(Me.errorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
End Namespace
