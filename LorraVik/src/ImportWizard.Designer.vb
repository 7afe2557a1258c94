<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportWizard
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportWizard))
        Me.Wizard1 = New DevComponents.DotNetBar.Wizard
        Me.WizardPage1 = New DevComponents.DotNetBar.WizardPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.WizardPage2 = New DevComponents.DotNetBar.WizardPage
        Me.ListViewItemToImport = New LorraVik.Controls.SF4_Listview
        Me.ColItems = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.LabelImport = New LorraVik.Controls.SF4_Label
        Me.WizardPage3 = New DevComponents.DotNetBar.WizardPage
        Me.list_option_items = New LorraVik.Controls.SF4_Listview
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.OptionUp = New LorraVik.Controls.SF4_Button
        Me.OptionDown = New LorraVik.Controls.SF4_Button
        Me.WizardPage4 = New DevComponents.DotNetBar.WizardPage
        Me.buttonFileName = New SF4_Button(Me.components)
        Me.LabelFileName = New LorraVik.Controls.SF4_Label
        Me.Text_Filename = New LorraVik.Controls.SF4_TextBox
        Me.ProgressBarX1 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.Chk_Updateexisting = New LorraVik.Controls.SF4_CheckBox
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Wizard1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        Me.WizardPage3.SuspendLayout()
        Me.WizardPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wizard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wizard1.FinishButtonTabIndex = 3
        Me.Wizard1.FinishButtonText = "Import"
        '
        '
        '
        Me.Wizard1.FooterStyle.BackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.FooterStyle.BackColorGradientAngle = 90
        Me.Wizard1.FooterStyle.BorderBottomWidth = 1
        Me.Wizard1.FooterStyle.BorderColor = System.Drawing.SystemColors.Control
        Me.Wizard1.FooterStyle.BorderLeftWidth = 1
        Me.Wizard1.FooterStyle.BorderRightWidth = 1
        Me.Wizard1.FooterStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.Wizard1.FooterStyle.BorderTopColor = System.Drawing.SystemColors.Control
        Me.Wizard1.FooterStyle.BorderTopWidth = 1
        Me.Wizard1.FooterStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.Wizard1.FooterStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.Wizard1.HeaderImageSize = New System.Drawing.Size(48, 48)
        '
        '
        '
        Me.Wizard1.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Wizard1.HeaderStyle.BackColorGradientAngle = 90
        Me.Wizard1.HeaderStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Etched
        Me.Wizard1.HeaderStyle.BorderBottomWidth = 1
        Me.Wizard1.HeaderStyle.BorderColor = System.Drawing.SystemColors.Control
        Me.Wizard1.HeaderStyle.BorderLeftWidth = 1
        Me.Wizard1.HeaderStyle.BorderRightWidth = 1
        Me.Wizard1.HeaderStyle.BorderTopWidth = 1
        Me.Wizard1.HeaderStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.Wizard1.HeaderStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.Wizard1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.Wizard1.Location = New System.Drawing.Point(4, 1)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Size = New System.Drawing.Size(518, 449)
        Me.Wizard1.TabIndex = 0
        Me.Wizard1.Tag = ""
        Me.Wizard1.WizardPages.AddRange(New DevComponents.DotNetBar.WizardPage() {Me.WizardPage1, Me.WizardPage2, Me.WizardPage3, Me.WizardPage4})
        '
        'WizardPage1
        '
        Me.WizardPage1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.WizardPage1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardPage1.Controls.Add(Me.Label1)
        Me.WizardPage1.Controls.Add(Me.Label2)
        Me.WizardPage1.Controls.Add(Me.Label3)
        Me.WizardPage1.InteriorPage = False
        Me.WizardPage1.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Size = New System.Drawing.Size(518, 403)
        '
        '
        '
        Me.WizardPage1.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.WizardPage1.Style.BackgroundImage = My.Resources.Resources.LargeShop
        Me.WizardPage1.Style.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.TopLeft
        Me.WizardPage1.TabIndex = 7
        Me.WizardPage1.Tag = "Welcome"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.Label1.Location = New System.Drawing.Point(210, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(294, 66)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Welcome to the Product Import Wizard"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(210, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 271)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "This wizard will guide you through the Importing and Updating of Existing Items." & _
            vbCrLf & vbCrLf
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(210, 380)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "To continue, click Next."
        '
        'WizardPage2
        '
        Me.WizardPage2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.WizardPage2.AntiAlias = False
        Me.WizardPage2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardPage2.Controls.Add(Me.ListViewItemToImport)
        Me.WizardPage2.Controls.Add(Me.LabelImport)
        Me.WizardPage2.Location = New System.Drawing.Point(7, 72)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.PageHeaderImage = CType(resources.GetObject("WizardPage2.PageHeaderImage"), System.Drawing.Image)
        Me.WizardPage2.Size = New System.Drawing.Size(504, 319)
        '
        '
        '
        Me.WizardPage2.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.WizardPage2.TabIndex = 8
        Me.WizardPage2.Tag = "Page1"
        '
        'ListViewItemToImport
        '
        Me.ListViewItemToImport.Border.Class = "ListViewBorder"
        Me.ListViewItemToImport.CheckBoxes = True
        Me.ListViewItemToImport.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColItems})
        Me.ListViewItemToImport.Location = New System.Drawing.Point(65, 21)
        Me.ListViewItemToImport.MultiSelect = False
        Me.ListViewItemToImport.Name = "ListViewItemToImport"
        Me.ListViewItemToImport.OnPanel = False
        Me.ListViewItemToImport.Size = New System.Drawing.Size(350, 295)
        Me.ListViewItemToImport.TabIndex = 1
        Me.ListViewItemToImport.UseCompatibleStateImageBehavior = False
        Me.ListViewItemToImport.UseFrameWork = False
        Me.ListViewItemToImport.View = System.Windows.Forms.View.Details
        '
        'ColItems
        '
        Me.ColItems.Text = "Items"
        Me.ColItems.Width = 345
        '
        'LabelImport
        '
        Me.LabelImport.AutoSize = True
        Me.LabelImport.BackColor = System.Drawing.Color.Transparent
        Me.LabelImport.Location = New System.Drawing.Point(62, 4)
        Me.LabelImport.Name = "LabelImport"
        Me.LabelImport.Size = New System.Drawing.Size(113, 13)
        Me.LabelImport.TabIndex = 0
        Me.LabelImport.Text = "Select Items To Import"
        '
        'WizardPage3
        '
        Me.WizardPage3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.WizardPage3.AntiAlias = False
        Me.WizardPage3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardPage3.Controls.Add(Me.list_option_items)
        Me.WizardPage3.Controls.Add(Me.OptionUp)
        Me.WizardPage3.Controls.Add(Me.OptionDown)
        Me.WizardPage3.Location = New System.Drawing.Point(7, 72)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.PageHeaderImage = CType(resources.GetObject("WizardPage3.PageHeaderImage"), System.Drawing.Image)
        Me.WizardPage3.Size = New System.Drawing.Size(504, 319)
        '
        '
        '
        Me.WizardPage3.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.WizardPage3.TabIndex = 9
        Me.WizardPage3.Tag = "Page2"
        '
        'list_option_items
        '
        Me.list_option_items.Border.Class = "ListViewBorder"
        Me.list_option_items.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.list_option_items.Location = New System.Drawing.Point(65, 21)
        Me.list_option_items.MultiSelect = False
        Me.list_option_items.Name = "list_option_items"
        Me.list_option_items.OnPanel = False
        Me.list_option_items.Size = New System.Drawing.Size(315, 295)
        Me.list_option_items.TabIndex = 16
        Me.list_option_items.UseCompatibleStateImageBehavior = False
        Me.list_option_items.UseFrameWork = False
        Me.list_option_items.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Items"
        Me.ColumnHeader1.Width = 309
        '
        'OptionUp
        '
        Me.OptionUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OptionUp.AllowDrop = True
        Me.OptionUp.DisabledImage = My.Resources.Resources.arrow_up_red
        Me.OptionUp.Image = My.Resources.Resources.up_arrow
        Me.OptionUp.Location = New System.Drawing.Point(398, 33)
        Me.OptionUp.Name = "OptionUp"
        Me.OptionUp.OnPanel = False
        Me.OptionUp.Size = New System.Drawing.Size(24, 27)
        Me.OptionUp.TabIndex = 14
        Me.OptionUp.text = ""
        '
        'OptionDown
        '
        Me.OptionDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OptionDown.DisabledImage = My.Resources.Resources.arrow_down_red
        Me.OptionDown.Image = My.Resources.Resources.down_arrow
        Me.OptionDown.Location = New System.Drawing.Point(398, 66)
        Me.OptionDown.Name = "OptionDown"
        Me.OptionDown.OnPanel = False
        Me.OptionDown.Size = New System.Drawing.Size(24, 27)
        Me.OptionDown.TabIndex = 15
        Me.OptionDown.text = ""
        '
        'WizardPage4
        '
        Me.WizardPage4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.WizardPage4.AntiAlias = False
        Me.WizardPage4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardPage4.Controls.Add(Me.buttonFileName)
        Me.WizardPage4.Controls.Add(Me.LabelFileName)
        Me.WizardPage4.Controls.Add(Me.Text_Filename)
        Me.WizardPage4.Controls.Add(Me.ProgressBarX1)
        Me.WizardPage4.Controls.Add(Me.Chk_Updateexisting)
        Me.WizardPage4.InteriorPage = False
        Me.WizardPage4.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage4.Name = "WizardPage4"
        Me.WizardPage4.Size = New System.Drawing.Size(518, 403)
        '
        '
        '
        Me.WizardPage4.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.WizardPage4.TabIndex = 10
        Me.WizardPage4.Tag = "Final"
        '
        'buttonFileName
        '
        Me.buttonFileName.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonFileName.Location = New System.Drawing.Point(404, 151)
        Me.buttonFileName.Name = "buttonFileName"
        Me.buttonFileName.Size = New System.Drawing.Size(23, 23)
        Me.buttonFileName.TabIndex = 4
        Me.buttonFileName.Text = "..."
        '
        'LabelFileName
        '
        Me.LabelFileName.AutoSize = True
        Me.LabelFileName.BackColor = System.Drawing.Color.Transparent
        Me.LabelFileName.Location = New System.Drawing.Point(64, 133)
        Me.LabelFileName.Name = "LabelFileName"
        Me.LabelFileName.Size = New System.Drawing.Size(51, 13)
        Me.LabelFileName.TabIndex = 3
        Me.LabelFileName.Text = "FileName"
        '
        'Text_Filename
        '
        Me.Text_Filename.Location = New System.Drawing.Point(64, 152)
        Me.Text_Filename.Name = "Text_Filename"
        Me.Text_Filename.OnPanel = False
        Me.Text_Filename.Size = New System.Drawing.Size(340, 20)
        Me.Text_Filename.TabIndex = 2
        '
        'ProgressBarX1
        '
        Me.ProgressBarX1.Location = New System.Drawing.Point(4, 371)
        Me.ProgressBarX1.Name = "ProgressBarX1"
        Me.ProgressBarX1.Size = New System.Drawing.Size(502, 23)
        Me.ProgressBarX1.TabIndex = 1
        Me.ProgressBarX1.Text = "ProgressBarX1"
        '
        'Chk_Updateexisting
        '
        Me.Chk_Updateexisting.AutoSize = True
        Me.Chk_Updateexisting.BackColor = System.Drawing.Color.Transparent
        Me.Chk_Updateexisting.Location = New System.Drawing.Point(64, 187)
        Me.Chk_Updateexisting.Name = "Chk_Updateexisting"
        Me.Chk_Updateexisting.OnPanel = False
        Me.Chk_Updateexisting.Size = New System.Drawing.Size(134, 17)
        Me.Chk_Updateexisting.TabIndex = 0
        Me.Chk_Updateexisting.Text = "Update Existing Items?"
        Me.Chk_Updateexisting.UseFrameWork = False
        Me.Chk_Updateexisting.UseVisualStyleBackColor = False
        '
        'OFD1
        '
        Me.OFD1.DefaultExt = "CSV"
        Me.OFD1.Filter = "CSV Files|*.csv|All files|*.*"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "CSV"
        Me.SaveFileDialog1.Filter = "CSV Files|*.csv|All files|*.*"
        '
        'ImportWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 452)
        Me.Controls.Add(Me.Wizard1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ImportWizard"
        Me.Wizard1.ResumeLayout(False)
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage2.ResumeLayout(False)
        Me.WizardPage2.PerformLayout()
        Me.WizardPage3.ResumeLayout(False)
        Me.WizardPage4.ResumeLayout(False)
        Me.WizardPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard1 As DevComponents.DotNetBar.Wizard
    Friend WithEvents WizardPage1 As DevComponents.DotNetBar.WizardPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WizardPage2 As DevComponents.DotNetBar.WizardPage
    Friend WithEvents LabelImport As LorraVik.Controls.SF4_Label
    Friend WithEvents WizardPage3 As DevComponents.DotNetBar.WizardPage
    Friend WithEvents WizardPage4 As DevComponents.DotNetBar.WizardPage
    Friend WithEvents ListViewItemToImport As LorraVik.Controls.SF4_Listview
    Friend WithEvents ColItems As System.Windows.Forms.ColumnHeader
    Friend WithEvents OptionUp As LorraVik.Controls.SF4_Button
    Friend WithEvents OptionDown As LorraVik.Controls.SF4_Button
    Friend WithEvents list_option_items As LorraVik.Controls.SF4_Listview
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Chk_Updateexisting As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents ProgressBarX1 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents buttonFileName As SF4_Button
    Friend WithEvents LabelFileName As LorraVik.Controls.SF4_Label
    Friend WithEvents Text_Filename As LorraVik.Controls.SF4_TextBox
    Friend WithEvents OFD1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
