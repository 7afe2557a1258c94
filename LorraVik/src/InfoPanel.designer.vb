<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.RibbonControl1 = New DevComponents.DotNetBar.RibbonControl()
        Me.RibbonPanel2 = New DevComponents.DotNetBar.RibbonPanel()
        Me.SF4_CheckBox_Focus = New LorraVik.Controls.SF4_CheckBox()
        Me.WebControl1 = New WebControl()
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel()
        Me.group_metadata = New LorraVik.Controls.SF4_GroupBox()
        Me.textKeywords = New LorraVik.Controls.SF4_TextBox()
        Me.label_keywords = New LorraVik.Controls.SF4_Label()
        Me.text_metadescription = New LorraVik.Controls.SF4_TextBox()
        Me.label_metadescription = New LorraVik.Controls.SF4_Label()
        Me.text_metatitle = New LorraVik.Controls.SF4_TextBox()
        Me.label_metatitle = New LorraVik.Controls.SF4_Label()
        Me.RibbonHtml = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonMetaData = New DevComponents.DotNetBar.RibbonTabItem()
        Me.QatCustomizeItem1 = New DevComponents.DotNetBar.QatCustomizeItem()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.lblStatus = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonSave = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonControl1.SuspendLayout()
        Me.RibbonPanel2.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.group_metadata.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel2)
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel1)
        Me.RibbonControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonControl1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RibbonHtml, Me.RibbonMetaData})
        Me.RibbonControl1.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.RibbonControl1.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.QatCustomizeItem1})
        Me.RibbonControl1.Size = New System.Drawing.Size(813, 470)
        Me.RibbonControl1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonControl1.TabGroupHeight = 14
        Me.RibbonControl1.TabIndex = 0
        Me.RibbonControl1.Text = "RibbonControl1"
        '
        'RibbonPanel2
        '
        Me.RibbonPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel2.Controls.Add(Me.SF4_CheckBox_Focus)
        Me.RibbonPanel2.Controls.Add(Me.WebControl1)
        Me.RibbonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel2.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel2.Name = "RibbonPanel2"
        Me.RibbonPanel2.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel2.Size = New System.Drawing.Size(813, 443)
        '
        '
        '
        Me.RibbonPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel2.Style.BackColorGradientAngle = 90
        Me.RibbonPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderBottomWidth = 1
        Me.RibbonPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderRightWidth = 1
        Me.RibbonPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderTopWidth = 1
        Me.RibbonPanel2.Style.CornerDiameter = 4
        Me.RibbonPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        '
        '
        Me.RibbonPanel2.TabIndex = 2
        '
        'SF4_CheckBox_Focus
        '
        Me.SF4_CheckBox_Focus.AutoSize = True
        Me.SF4_CheckBox_Focus.Location = New System.Drawing.Point(-129, 193)
        Me.SF4_CheckBox_Focus.Name = "SF4_CheckBox_Focus"
        Me.SF4_CheckBox_Focus.OnPanel = True
        Me.SF4_CheckBox_Focus.Size = New System.Drawing.Size(106, 17)
        Me.SF4_CheckBox_Focus.TabIndex = 6
        Me.SF4_CheckBox_Focus.TabStop = False
        Me.SF4_CheckBox_Focus.Text = "SF4_CheckBox1"
        Me.SF4_CheckBox_Focus.UseFrameWork = False
        Me.SF4_CheckBox_Focus.UseVisualStyleBackColor = True
        '
        'WebControl1
        '
        Me.WebControl1.AutoSize = True
        Me.WebControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebControl1.Innerhtml = ""
        Me.WebControl1.Location = New System.Drawing.Point(3, 0)
        Me.WebControl1.Name = "WebControl1"
        Me.WebControl1.Size = New System.Drawing.Size(807, 440)
        Me.WebControl1.TabIndex = 0
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel1.Controls.Add(Me.group_metadata)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(813, 443)
        '
        '
        '
        Me.RibbonPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel1.Style.BackColorGradientAngle = 90
        Me.RibbonPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel1.Style.BorderBottomWidth = 1
        Me.RibbonPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel1.Style.BorderLeftWidth = 1
        Me.RibbonPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel1.Style.BorderRightWidth = 1
        Me.RibbonPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel1.Style.BorderTopWidth = 1
        Me.RibbonPanel1.Style.CornerDiameter = 4
        Me.RibbonPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        '
        '
        Me.RibbonPanel1.TabIndex = 1
        Me.RibbonPanel1.Visible = False
        '
        'group_metadata
        '
        Me.group_metadata.BackColor = System.Drawing.Color.Transparent
        Me.group_metadata.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_metadata.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_metadata.Controls.Add(Me.textKeywords)
        Me.group_metadata.Controls.Add(Me.label_keywords)
        Me.group_metadata.Controls.Add(Me.text_metadescription)
        Me.group_metadata.Controls.Add(Me.label_metadescription)
        Me.group_metadata.Controls.Add(Me.text_metatitle)
        Me.group_metadata.Controls.Add(Me.label_metatitle)
        Me.group_metadata.Location = New System.Drawing.Point(6, 3)
        Me.group_metadata.Name = "group_metadata"
        Me.group_metadata.Size = New System.Drawing.Size(352, 172)
        '
        '
        '
        Me.group_metadata.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.group_metadata.Style.BackColorGradientAngle = 90
        Me.group_metadata.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.group_metadata.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.group_metadata.Style.BorderBottomWidth = 1
        Me.group_metadata.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.group_metadata.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.group_metadata.Style.BorderLeftWidth = 1
        Me.group_metadata.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.group_metadata.Style.BorderRightWidth = 1
        Me.group_metadata.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.group_metadata.Style.BorderTopWidth = 1
        Me.group_metadata.Style.CornerDiameter = 4
        Me.group_metadata.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.group_metadata.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.group_metadata.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.group_metadata.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.group_metadata.TabIndex = 13
        Me.group_metadata.Text = "#Meta Data#"
        '
        'textKeywords
        '
        Me.textKeywords.Location = New System.Drawing.Point(8, 114)
        Me.textKeywords.Name = "textKeywords"
        Me.textKeywords.OnPanel = True
        Me.textKeywords.Size = New System.Drawing.Size(336, 20)
        Me.textKeywords.TabIndex = 5
        '
        'label_keywords
        '
        Me.label_keywords.AutoSize = True
        Me.label_keywords.Location = New System.Drawing.Point(8, 98)
        Me.label_keywords.Name = "label_keywords"
        Me.label_keywords.Size = New System.Drawing.Size(67, 13)
        Me.label_keywords.TabIndex = 4
        Me.label_keywords.Text = "#Keywords#"
        '
        'text_metadescription
        '
        Me.text_metadescription.Location = New System.Drawing.Point(8, 75)
        Me.text_metadescription.Name = "text_metadescription"
        Me.text_metadescription.OnPanel = True
        Me.text_metadescription.Size = New System.Drawing.Size(336, 20)
        Me.text_metadescription.TabIndex = 3
        '
        'label_metadescription
        '
        Me.label_metadescription.AutoSize = True
        Me.label_metadescription.Location = New System.Drawing.Point(8, 59)
        Me.label_metadescription.Name = "label_metadescription"
        Me.label_metadescription.Size = New System.Drawing.Size(74, 13)
        Me.label_metadescription.TabIndex = 2
        Me.label_metadescription.Text = "#Description#"
        '
        'text_metatitle
        '
        Me.text_metatitle.Location = New System.Drawing.Point(8, 36)
        Me.text_metatitle.Name = "text_metatitle"
        Me.text_metatitle.OnPanel = True
        Me.text_metatitle.Size = New System.Drawing.Size(336, 20)
        Me.text_metatitle.TabIndex = 1
        '
        'label_metatitle
        '
        Me.label_metatitle.AutoSize = True
        Me.label_metatitle.Location = New System.Drawing.Point(8, 20)
        Me.label_metatitle.Name = "label_metatitle"
        Me.label_metatitle.Size = New System.Drawing.Size(41, 13)
        Me.label_metatitle.TabIndex = 0
        Me.label_metatitle.Text = "#Title#"
        '
        'RibbonHtml
        '
        Me.RibbonHtml.Checked = True
        Me.RibbonHtml.ImagePaddingHorizontal = 8
        Me.RibbonHtml.Name = "RibbonHtml"
        Me.RibbonHtml.Panel = Me.RibbonPanel2
        Me.RibbonHtml.Text = "&Design"
        '
        'RibbonMetaData
        '
        Me.RibbonMetaData.ImagePaddingHorizontal = 8
        Me.RibbonMetaData.Name = "RibbonMetaData"
        Me.RibbonMetaData.Panel = Me.RibbonPanel1
        Me.RibbonMetaData.Text = "&Meta Data"
        '
        'QatCustomizeItem1
        '
        Me.QatCustomizeItem1.Name = "QatCustomizeItem1"
        '
        'Bar1
        '
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblStatus, Me.ButtonSave, Me.ButtonCancel})
        Me.Bar1.Location = New System.Drawing.Point(0, 470)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(813, 27)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2003
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Stretch = True
        Me.lblStatus.Text = "View..."
        '
        'ButtonSave
        '
        Me.ButtonSave.Enabled = False
        Me.ButtonSave.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonSave.ImagePaddingHorizontal = 8
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Text = "&Save"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonCancel.ImagePaddingHorizontal = 8
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Text = "&Close"
        '
        'InfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.Bar1)
        Me.Name = "InfoPanel"
        Me.Size = New System.Drawing.Size(813, 497)
        Me.RibbonControl1.ResumeLayout(False)
        Me.RibbonControl1.PerformLayout()
        Me.RibbonPanel2.ResumeLayout(False)
        Me.RibbonPanel2.PerformLayout()
        Me.RibbonPanel1.ResumeLayout(False)
        Me.group_metadata.ResumeLayout(False)
        Me.group_metadata.PerformLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonControl1 As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents RibbonPanel1 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel2 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents WebControl1 As WebControl
    Friend WithEvents RibbonMetaData As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonHtml As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents QatCustomizeItem1 As DevComponents.DotNetBar.QatCustomizeItem
    Friend WithEvents group_metadata As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents textKeywords As LorraVik.Controls.SF4_TextBox
    Friend WithEvents label_keywords As LorraVik.Controls.SF4_Label
    Friend WithEvents text_metadescription As LorraVik.Controls.SF4_TextBox
    Friend WithEvents label_metadescription As LorraVik.Controls.SF4_Label
    Friend WithEvents text_metatitle As LorraVik.Controls.SF4_TextBox
    Friend WithEvents label_metatitle As LorraVik.Controls.SF4_Label
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents lblStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SF4_CheckBox_Focus As LorraVik.Controls.SF4_CheckBox
End Class
