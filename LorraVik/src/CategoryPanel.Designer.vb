Partial Class CategoryPanel
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RibbonControl3 = New DevComponents.DotNetBar.RibbonControl
        Me.RibbonPanel8 = New DevComponents.DotNetBar.RibbonPanel
        Me.SF4_CheckBox_Focus = New LorraVik.Controls.SF4_CheckBox
        Me.checkExclude = New LorraVik.Controls.SF4_CheckBox
        Me.textShopkeeperID = New LorraVik.Controls.SF4_TextBox
        Me.label_shopkeeper_id = New LorraVik.Controls.SF4_Label
        Me.listProducts = New LorraVik.Controls.SF4_Listview
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.group_metadata = New LorraVik.Controls.SF4_GroupBox
        Me.textKeywords = New LorraVik.Controls.SF4_TextBox
        Me.label_keywords = New LorraVik.Controls.SF4_Label
        Me.text_metadescription = New LorraVik.Controls.SF4_TextBox
        Me.label_metadescription = New LorraVik.Controls.SF4_Label
        Me.text_metatitle = New LorraVik.Controls.SF4_TextBox
        Me.label_metatitle = New LorraVik.Controls.SF4_Label
        Me.RibbonPanel11 = New DevComponents.DotNetBar.RibbonPanel
        Me.GroupAltIncFile = New LorraVik.Controls.SF4_GroupBox
        Me.LabelAltINCFile = New LorraVik.Controls.SF4_RadioButton
        Me.LabelAlternativeLayout = New LorraVik.Controls.SF4_RadioButton
        Me.labelStandardLayout = New LorraVik.Controls.SF4_RadioButton
        Me.textboxAltinc = New LorraVik.Controls.SF4_TextBox
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel
        Me.GroupUserFlag = New LorraVik.Controls.SF4_GroupBox
        Me.chkUserFlag10 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag9 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag8 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag7 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag6 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag5 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag4 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag3 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag2 = New LorraVik.Controls.SF4_CheckBox
        Me.chkUserFlag1 = New LorraVik.Controls.SF4_CheckBox
        Me.GroupUserNumber = New LorraVik.Controls.SF4_GroupBox
        Me.UserNumer10 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer9 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer8 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer7 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer6 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer5 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer4 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer3 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer2 = New LorraVik.Controls.SF4_NumericUpDown
        Me.UserNumer1 = New LorraVik.Controls.SF4_NumericUpDown
        Me.SF4_Label6 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label7 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label8 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label9 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label10 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label1 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label2 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label3 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label4 = New LorraVik.Controls.SF4_Label
        Me.SF4_Label5 = New LorraVik.Controls.SF4_Label
        Me.GroupUserStrings = New LorraVik.Controls.SF4_GroupBox
        Me.TextBoxUserString10 = New LorraVik.Controls.SF4_TextBox
        Me.TextBoxUserString9 = New LorraVik.Controls.SF4_TextBox
        Me.TextBoxUserString8 = New LorraVik.Controls.SF4_TextBox
        Me.TextBoxUserString7 = New LorraVik.Controls.SF4_TextBox
        Me.TextBoxUserString6 = New LorraVik.Controls.SF4_TextBox
        Me.TextBoxUserString5 = New LorraVik.Controls.SF4_TextBox
        Me.TextBoxUserString4 = New LorraVik.Controls.SF4_TextBox
        Me.TextBoxUserString3 = New LorraVik.Controls.SF4_TextBox
        Me.TextBoxUserString2 = New LorraVik.Controls.SF4_TextBox
        Me.LabelUserString10 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString9 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString8 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString7 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString6 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString5 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString4 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString3 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString2 = New LorraVik.Controls.SF4_Label
        Me.LabelUserString1 = New LorraVik.Controls.SF4_Label
        Me.TextBoxUserString1 = New LorraVik.Controls.SF4_TextBox
        Me.RibbonPanel10 = New DevComponents.DotNetBar.RibbonPanel
        Me.WebControl2 = New WebControl
        Me.RibbonPanel9 = New DevComponents.DotNetBar.RibbonPanel
        Me.WebControl1 = New WebControl
        Me.RibbonPanel2 = New DevComponents.DotNetBar.RibbonPanel
        Me.GroupDescription = New LorraVik.Controls.SF4_GroupBox
        Me.txtDescription = New LorraVik.Controls.SF4_TextBox
        Me.LabelDescription = New LorraVik.Controls.SF4_Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.group_image_settings = New LorraVik.Controls.SF4_GroupBox
        Me.text_image_alt = New LorraVik.Controls.SF4_TextBox
        Me.label_image_alt = New LorraVik.Controls.SF4_Label
        Me.buttonImageBrowse = New LorraVik.Controls.SF4_Button
        Me.buttonImageRemove = New LorraVik.Controls.SF4_Button
        Me.viewimage = New System.Windows.Forms.PictureBox
        Me.labelnoimage = New LorraVik.Controls.SF4_Label
        Me.RibbonPanel3 = New DevComponents.DotNetBar.RibbonPanel
        Me.textIntro = New LorraVik.Controls.SF4_TextBox
        Me.labelInto = New LorraVik.Controls.SF4_Label
        Me.CategoryMain = New DevComponents.DotNetBar.RibbonTabItem
        Me.CategoryIntro = New DevComponents.DotNetBar.RibbonTabItem
        Me.CategoryImage = New DevComponents.DotNetBar.RibbonTabItem
        Me.CategoryHotSpot1 = New DevComponents.DotNetBar.RibbonTabItem
        Me.CategoryHotSpot2 = New DevComponents.DotNetBar.RibbonTabItem
        Me.CategoryUserKeys = New DevComponents.DotNetBar.RibbonTabItem
        Me.CategoryPreview = New DevComponents.DotNetBar.RibbonTabItem
        Me.Bar3 = New DevComponents.DotNetBar.Bar
        Me.LabelStatus = New DevComponents.DotNetBar.LabelItem
        Me.ButtonPublish = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonSave = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonCancel = New DevComponents.DotNetBar.ButtonItem
        Me.SF4Tooltip = New DevComponents.DotNetBar.SuperTooltip
        Me.SF4ErrorMessage = New DevComponents.DotNetBar.SuperTooltip
        Me.OFDImage = New System.Windows.Forms.OpenFileDialog
        Me.RibbonControl3.SuspendLayout()
        Me.RibbonPanel8.SuspendLayout()
        Me.group_metadata.SuspendLayout()
        Me.RibbonPanel11.SuspendLayout()
        Me.GroupAltIncFile.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.GroupUserFlag.SuspendLayout()
        Me.GroupUserNumber.SuspendLayout()
        CType(Me.UserNumer10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNumer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupUserStrings.SuspendLayout()
        Me.RibbonPanel10.SuspendLayout()
        Me.RibbonPanel9.SuspendLayout()
        Me.RibbonPanel2.SuspendLayout()
        Me.GroupDescription.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_image_settings.SuspendLayout()
        CType(Me.viewimage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonPanel3.SuspendLayout()
        CType(Me.Bar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'RibbonControl3
        Me.RibbonControl3.Controls.Add(Me.RibbonPanel8)
        Me.RibbonControl3.Controls.Add(Me.RibbonPanel1)
        Me.RibbonControl3.Controls.Add(Me.RibbonPanel10)
        Me.RibbonControl3.Controls.Add(Me.RibbonPanel9)
        Me.RibbonControl3.Controls.Add(Me.RibbonPanel2)
        Me.RibbonControl3.Controls.Add(Me.RibbonPanel3)
        Me.RibbonControl3.Controls.Add(Me.RibbonPanel11)
        Me.RibbonControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonControl3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CategoryMain, Me.CategoryIntro, Me.CategoryImage, Me.CategoryHotSpot1, Me.CategoryHotSpot2, Me.CategoryUserKeys, Me.CategoryPreview})
        Me.RibbonControl3.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.RibbonControl3.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl3.Name = "RibbonControl3"
        Me.RibbonControl3.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.RibbonControl3.Size = New System.Drawing.Size(673, 439)
        Me.RibbonControl3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonControl3.TabGroupHeight = 14
        Me.RibbonControl3.TabIndex = 2
        Me.RibbonControl3.Text = "CategoryRibbon"
        'RibbonPanel8
        Me.RibbonPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel8.Controls.Add(Me.SF4_CheckBox_Focus)
        Me.RibbonPanel8.Controls.Add(Me.checkExclude)
        Me.RibbonPanel8.Controls.Add(Me.textShopkeeperID)
        Me.RibbonPanel8.Controls.Add(Me.label_shopkeeper_id)
        Me.RibbonPanel8.Controls.Add(Me.listProducts)
        Me.RibbonPanel8.Controls.Add(Me.group_metadata)
        Me.RibbonPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel8.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel8.Name = "RibbonPanel8"
        Me.RibbonPanel8.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel8.Size = New System.Drawing.Size(673, 412)
        Me.RibbonPanel8.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor2
        Me.RibbonPanel8.Style.BackColorGradientAngle = 90
        Me.RibbonPanel8.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor
        Me.RibbonPanel8.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel8.Style.BorderBottomWidth = 1
        Me.RibbonPanel8.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel8.Style.BorderLeftWidth = 1
        Me.RibbonPanel8.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel8.Style.BorderRightWidth = 1
        Me.RibbonPanel8.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel8.Style.BorderTopWidth = 1
        Me.RibbonPanel8.Style.CornerDiameter = 4
        Me.RibbonPanel8.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel8.TabIndex = 1
        'SF4_CheckBox_Focus
        Me.SF4_CheckBox_Focus.AutoSize = True
        Me.SF4_CheckBox_Focus.Location = New System.Drawing.Point(-150, 231)
        Me.SF4_CheckBox_Focus.Name = "SF4_CheckBox_Focus"
        Me.SF4_CheckBox_Focus.OnPanel = True
        Me.SF4_CheckBox_Focus.Size = New System.Drawing.Size(106, 17)
        Me.SF4_CheckBox_Focus.TabIndex = 5
        Me.SF4_CheckBox_Focus.TabStop = False
        Me.SF4_CheckBox_Focus.Text = "SF4_CheckBox1"
        Me.SF4_CheckBox_Focus.UseFrameWork = False
        Me.SF4_CheckBox_Focus.UseVisualStyleBackColor = True
        'checkExclude
        Me.checkExclude.BackColor = System.Drawing.Color.Transparent
        Me.checkExclude.Location = New System.Drawing.Point(372, 116)
        Me.checkExclude.Name = "checkExclude"
        Me.checkExclude.OnPanel = True
        Me.checkExclude.Size = New System.Drawing.Size(248, 36)
        Me.checkExclude.TabIndex = 4
        Me.checkExclude.Text = "#Exclude category (and items in it) from shop build#"
        Me.checkExclude.UseFrameWork = False
        Me.checkExclude.UseVisualStyleBackColor = False
        'textShopkeeperID
        Me.textShopkeeperID.Location = New System.Drawing.Point(369, 24)
        Me.textShopkeeperID.Name = "textShopkeeperID"
        Me.textShopkeeperID.OnPanel = True
        Me.textShopkeeperID.Size = New System.Drawing.Size(251, 20)
        Me.textShopkeeperID.TabIndex = 3
        'label_shopkeeper_id
        Me.label_shopkeeper_id.AutoSize = True
        Me.label_shopkeeper_id.BackColor = System.Drawing.Color.Transparent
        Me.label_shopkeeper_id.Location = New System.Drawing.Point(369, 8)
        Me.label_shopkeeper_id.Name = "label_shopkeeper_id"
        Me.label_shopkeeper_id.Size = New System.Drawing.Size(77, 13)
        Me.label_shopkeeper_id.TabIndex = 2
        Me.label_shopkeeper_id.Text = "#Category ID#"
        'listProducts
        Me.listProducts.Border.Class = "ListViewBorder"
        Me.listProducts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.listProducts.FullRowSelect = True
        Me.listProducts.Location = New System.Drawing.Point(17, 184)
        Me.listProducts.Name = "listProducts"
        Me.listProducts.OnPanel = True
        Me.listProducts.Size = New System.Drawing.Size(603, 216)
        Me.listProducts.TabIndex = 1
        Me.listProducts.UseCompatibleStateImageBehavior = False
        Me.listProducts.UseFrameWork = False
        Me.listProducts.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Text = "#Product Name#"
        Me.ColumnHeader1.Width = 135
        'ColumnHeader2
        Me.ColumnHeader2.Text = "#Product Price#"
        Me.ColumnHeader2.Width = 80
        'ColumnHeader3
        Me.ColumnHeader3.Text = "#Tax Rate#"
        Me.ColumnHeader3.Width = 76
        'ColumnHeader4
        Me.ColumnHeader4.Text = "#Quantity#"
        'ColumnHeader5
        Me.ColumnHeader5.Text = "#Image#"
        Me.ColumnHeader5.Width = 160
        'ColumnHeader6
        Me.ColumnHeader6.Text = "#Excluded#"
        Me.ColumnHeader6.Width = 88
        'group_metadata
        Me.group_metadata.BackColor = System.Drawing.Color.Transparent
        Me.group_metadata.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_metadata.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_metadata.Controls.Add(Me.textKeywords)
        Me.group_metadata.Controls.Add(Me.label_keywords)
        Me.group_metadata.Controls.Add(Me.text_metadescription)
        Me.group_metadata.Controls.Add(Me.label_metadescription)
        Me.group_metadata.Controls.Add(Me.text_metatitle)
        Me.group_metadata.Controls.Add(Me.label_metatitle)
        Me.group_metadata.IsShadowEnabled = True
        Me.group_metadata.Location = New System.Drawing.Point(9, 8)
        Me.group_metadata.Name = "group_metadata"
        Me.group_metadata.Size = New System.Drawing.Size(352, 168)
        Me.group_metadata.TabIndex = 0
        Me.group_metadata.TabStop = False
        Me.group_metadata.Text = "#Meta Data#"
        'textKeywords
        Me.textKeywords.Location = New System.Drawing.Point(8, 116)
        Me.textKeywords.Name = "textKeywords"
        Me.textKeywords.OnPanel = True
        Me.textKeywords.Size = New System.Drawing.Size(336, 20)
        Me.textKeywords.TabIndex = 5
        'label_keywords
        Me.label_keywords.AutoSize = True
        Me.label_keywords.Location = New System.Drawing.Point(8, 100)
        Me.label_keywords.Name = "label_keywords"
        Me.label_keywords.Size = New System.Drawing.Size(67, 13)
        Me.label_keywords.TabIndex = 4
        Me.label_keywords.Text = "#Keywords#"
        'text_metadescription
        Me.text_metadescription.Location = New System.Drawing.Point(8, 76)
        Me.text_metadescription.Name = "text_metadescription"
        Me.text_metadescription.OnPanel = True
        Me.text_metadescription.Size = New System.Drawing.Size(336, 20)
        Me.text_metadescription.TabIndex = 3
        'label_metadescription
        Me.label_metadescription.AutoSize = True
        Me.label_metadescription.Location = New System.Drawing.Point(8, 60)
        Me.label_metadescription.Name = "label_metadescription"
        Me.label_metadescription.Size = New System.Drawing.Size(74, 13)
        Me.label_metadescription.TabIndex = 2
        Me.label_metadescription.Text = "#Description#"
        'text_metatitle
        Me.text_metatitle.Location = New System.Drawing.Point(7, 37)
        Me.text_metatitle.Name = "text_metatitle"
        Me.text_metatitle.OnPanel = True
        Me.text_metatitle.Size = New System.Drawing.Size(336, 20)
        Me.text_metatitle.TabIndex = 1
        'label_metatitle
        Me.label_metatitle.AutoSize = True
        Me.label_metatitle.Location = New System.Drawing.Point(8, 20)
        Me.label_metatitle.Name = "label_metatitle"
        Me.label_metatitle.Size = New System.Drawing.Size(41, 13)
        Me.label_metatitle.TabIndex = 0
        Me.label_metatitle.Text = "#Title#"
        'RibbonPanel11
        Me.RibbonPanel11.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel11.Controls.Add(Me.GroupAltIncFile)
        Me.RibbonPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel11.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel11.Name = "RibbonPanel11"
        Me.RibbonPanel11.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel11.Size = New System.Drawing.Size(673, 412)
        Me.RibbonPanel11.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor2
        Me.RibbonPanel11.Style.BackColorGradientAngle = 90
        Me.RibbonPanel11.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor
        Me.RibbonPanel11.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel11.Style.BorderBottomWidth = 1
        Me.RibbonPanel11.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel11.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel11.Style.BorderLeftWidth = 1
        Me.RibbonPanel11.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel11.Style.BorderRightWidth = 1
        Me.RibbonPanel11.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel11.Style.BorderTopWidth = 1
        Me.RibbonPanel11.Style.CornerDiameter = 4
        Me.RibbonPanel11.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel11.TabIndex = 4
        Me.RibbonPanel11.Visible = False
        'GroupAltIncFile
        Me.GroupAltIncFile.BackColor = System.Drawing.Color.Transparent
        Me.GroupAltIncFile.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupAltIncFile.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupAltIncFile.Controls.Add(Me.LabelAltINCFile)
        Me.GroupAltIncFile.Controls.Add(Me.LabelAlternativeLayout)
        Me.GroupAltIncFile.Controls.Add(Me.labelStandardLayout)
        Me.GroupAltIncFile.Controls.Add(Me.textboxAltinc)
        Me.GroupAltIncFile.IsShadowEnabled = True
        Me.GroupAltIncFile.Location = New System.Drawing.Point(9, 8)
        Me.GroupAltIncFile.Name = "GroupAltIncFile"
        Me.GroupAltIncFile.Size = New System.Drawing.Size(352, 139)
        Me.GroupAltIncFile.TabIndex = 1
        Me.GroupAltIncFile.TabStop = False
        Me.GroupAltIncFile.Text = "#INC File#"
        'LabelAltINCFile
        Me.LabelAltINCFile.AutoSize = True
        Me.LabelAltINCFile.Location = New System.Drawing.Point(11, 67)
        Me.LabelAltINCFile.Name = "LabelAltINCFile"
        Me.LabelAltINCFile.OnPanel = True
        Me.LabelAltINCFile.Size = New System.Drawing.Size(135, 17)
        Me.LabelAltINCFile.TabIndex = 4
        Me.LabelAltINCFile.TabStop = True
        Me.LabelAltINCFile.Text = "#Alternative INC FILE#"
        Me.LabelAltINCFile.UseFrameWork = False
        Me.LabelAltINCFile.UseVisualStyleBackColor = True
        'LabelAlternativeLayout
        Me.LabelAlternativeLayout.AutoSize = True
        Me.LabelAlternativeLayout.Location = New System.Drawing.Point(11, 44)
        Me.LabelAlternativeLayout.Name = "LabelAlternativeLayout"
        Me.LabelAlternativeLayout.OnPanel = True
        Me.LabelAlternativeLayout.Size = New System.Drawing.Size(110, 17)
        Me.LabelAlternativeLayout.TabIndex = 3
        Me.LabelAlternativeLayout.TabStop = True
        Me.LabelAlternativeLayout.Text = "Alternative Layout"
        Me.LabelAlternativeLayout.UseFrameWork = False
        Me.LabelAlternativeLayout.UseVisualStyleBackColor = True
        'labelStandardLayout
        Me.labelStandardLayout.AutoSize = True
        Me.labelStandardLayout.Location = New System.Drawing.Point(11, 20)
        Me.labelStandardLayout.Name = "labelStandardLayout"
        Me.labelStandardLayout.OnPanel = True
        Me.labelStandardLayout.Size = New System.Drawing.Size(103, 17)
        Me.labelStandardLayout.TabIndex = 2
        Me.labelStandardLayout.TabStop = True
        Me.labelStandardLayout.Text = "Standard Layout"
        Me.labelStandardLayout.UseFrameWork = False
        Me.labelStandardLayout.UseVisualStyleBackColor = True
        'textboxAltinc
        Me.textboxAltinc.Enabled = False
        Me.textboxAltinc.Location = New System.Drawing.Point(8, 90)
        Me.textboxAltinc.Name = "textboxAltinc"
        Me.textboxAltinc.OnPanel = True
        Me.textboxAltinc.Size = New System.Drawing.Size(336, 20)
        Me.textboxAltinc.TabIndex = 1
        'RibbonPanel1
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel1.Controls.Add(Me.GroupUserFlag)
        Me.RibbonPanel1.Controls.Add(Me.GroupUserNumber)
        Me.RibbonPanel1.Controls.Add(Me.GroupUserStrings)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(673, 412)
        Me.RibbonPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor2
        Me.RibbonPanel1.Style.BackColorGradientAngle = 90
        Me.RibbonPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor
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
        Me.RibbonPanel1.TabIndex = 5
        Me.RibbonPanel1.Visible = False
        'GroupUserFlag
        Me.GroupUserFlag.BackColor = System.Drawing.Color.Transparent
        Me.GroupUserFlag.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupUserFlag.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag10)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag9)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag8)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag7)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag6)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag5)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag4)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag3)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag2)
        Me.GroupUserFlag.Controls.Add(Me.chkUserFlag1)
        Me.GroupUserFlag.IsShadowEnabled = True
        Me.GroupUserFlag.Location = New System.Drawing.Point(351, 270)
        Me.GroupUserFlag.Name = "GroupUserFlag"
        Me.GroupUserFlag.Size = New System.Drawing.Size(304, 187)
        Me.GroupUserFlag.TabIndex = 5
        Me.GroupUserFlag.TabStop = False
        Me.GroupUserFlag.Text = "User Flags"
        'chkUserFlag10
        Me.chkUserFlag10.AutoSize = True
        Me.chkUserFlag10.Location = New System.Drawing.Point(146, 107)
        Me.chkUserFlag10.Name = "chkUserFlag10"
        Me.chkUserFlag10.OnPanel = True
        Me.chkUserFlag10.Size = New System.Drawing.Size(86, 17)
        Me.chkUserFlag10.TabIndex = 9
        Me.chkUserFlag10.Text = "User Flag 10"
        Me.chkUserFlag10.UseFrameWork = False
        Me.chkUserFlag10.UseVisualStyleBackColor = True
        'chkUserFlag9
        Me.chkUserFlag9.AutoSize = True
        Me.chkUserFlag9.Location = New System.Drawing.Point(146, 85)
        Me.chkUserFlag9.Name = "chkUserFlag9"
        Me.chkUserFlag9.OnPanel = True
        Me.chkUserFlag9.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag9.TabIndex = 8
        Me.chkUserFlag9.Text = "User Flag 9"
        Me.chkUserFlag9.UseFrameWork = False
        Me.chkUserFlag9.UseVisualStyleBackColor = True
        'chkUserFlag8
        Me.chkUserFlag8.AutoSize = True
        Me.chkUserFlag8.Location = New System.Drawing.Point(146, 63)
        Me.chkUserFlag8.Name = "chkUserFlag8"
        Me.chkUserFlag8.OnPanel = True
        Me.chkUserFlag8.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag8.TabIndex = 7
        Me.chkUserFlag8.Text = "User Flag 8"
        Me.chkUserFlag8.UseFrameWork = False
        Me.chkUserFlag8.UseVisualStyleBackColor = True
        'chkUserFlag7
        Me.chkUserFlag7.AutoSize = True
        Me.chkUserFlag7.Location = New System.Drawing.Point(146, 41)
        Me.chkUserFlag7.Name = "chkUserFlag7"
        Me.chkUserFlag7.OnPanel = True
        Me.chkUserFlag7.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag7.TabIndex = 6
        Me.chkUserFlag7.Text = "User Flag 7"
        Me.chkUserFlag7.UseFrameWork = False
        Me.chkUserFlag7.UseVisualStyleBackColor = True
        'chkUserFlag6
        Me.chkUserFlag6.AutoSize = True
        Me.chkUserFlag6.Location = New System.Drawing.Point(146, 19)
        Me.chkUserFlag6.Name = "chkUserFlag6"
        Me.chkUserFlag6.OnPanel = True
        Me.chkUserFlag6.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag6.TabIndex = 5
        Me.chkUserFlag6.Text = "User Flag 6"
        Me.chkUserFlag6.UseFrameWork = False
        Me.chkUserFlag6.UseVisualStyleBackColor = True
        'chkUserFlag5
        Me.chkUserFlag5.AutoSize = True
        Me.chkUserFlag5.Location = New System.Drawing.Point(8, 107)
        Me.chkUserFlag5.Name = "chkUserFlag5"
        Me.chkUserFlag5.OnPanel = True
        Me.chkUserFlag5.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag5.TabIndex = 4
        Me.chkUserFlag5.Text = "User Flag 5"
        Me.chkUserFlag5.UseFrameWork = False
        Me.chkUserFlag5.UseVisualStyleBackColor = True
        'chkUserFlag4
        Me.chkUserFlag4.AutoSize = True
        Me.chkUserFlag4.Location = New System.Drawing.Point(8, 85)
        Me.chkUserFlag4.Name = "chkUserFlag4"
        Me.chkUserFlag4.OnPanel = True
        Me.chkUserFlag4.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag4.TabIndex = 3
        Me.chkUserFlag4.Text = "User Flag 4"
        Me.chkUserFlag4.UseFrameWork = False
        Me.chkUserFlag4.UseVisualStyleBackColor = True
        'chkUserFlag3
        Me.chkUserFlag3.AutoSize = True
        Me.chkUserFlag3.Location = New System.Drawing.Point(8, 63)
        Me.chkUserFlag3.Name = "chkUserFlag3"
        Me.chkUserFlag3.OnPanel = True
        Me.chkUserFlag3.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag3.TabIndex = 2
        Me.chkUserFlag3.Text = "User Flag 3"
        Me.chkUserFlag3.UseFrameWork = False
        Me.chkUserFlag3.UseVisualStyleBackColor = True
        'chkUserFlag2
        Me.chkUserFlag2.AutoSize = True
        Me.chkUserFlag2.Location = New System.Drawing.Point(8, 41)
        Me.chkUserFlag2.Name = "chkUserFlag2"
        Me.chkUserFlag2.OnPanel = True
        Me.chkUserFlag2.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag2.TabIndex = 1
        Me.chkUserFlag2.Text = "User Flag 2"
        Me.chkUserFlag2.UseFrameWork = False
        Me.chkUserFlag2.UseVisualStyleBackColor = True
        'chkUserFlag1
        Me.chkUserFlag1.AutoSize = True
        Me.chkUserFlag1.Location = New System.Drawing.Point(8, 19)
        Me.chkUserFlag1.Name = "chkUserFlag1"
        Me.chkUserFlag1.OnPanel = True
        Me.chkUserFlag1.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag1.TabIndex = 0
        Me.chkUserFlag1.Text = "User Flag 1"
        Me.chkUserFlag1.UseFrameWork = False
        Me.chkUserFlag1.UseVisualStyleBackColor = True
        'GroupUserNumber
        Me.GroupUserNumber.BackColor = System.Drawing.Color.Transparent
        Me.GroupUserNumber.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupUserNumber.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupUserNumber.Controls.Add(Me.UserNumer10)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer9)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer8)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer7)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer6)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer5)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer4)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer3)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer2)
        Me.GroupUserNumber.Controls.Add(Me.UserNumer1)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label6)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label7)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label8)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label9)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label10)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label1)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label2)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label3)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label4)
        Me.GroupUserNumber.Controls.Add(Me.SF4_Label5)
        Me.GroupUserNumber.IsShadowEnabled = True
        Me.GroupUserNumber.Location = New System.Drawing.Point(9, 270)
        Me.GroupUserNumber.Name = "GroupUserNumber"
        Me.GroupUserNumber.Size = New System.Drawing.Size(335, 187)
        Me.GroupUserNumber.TabIndex = 4
        Me.GroupUserNumber.TabStop = False
        Me.GroupUserNumber.Text = "User Numbers"
        'UserNumer10
        Me.UserNumer10.DecimalPlaces = 2
        Me.UserNumer10.Location = New System.Drawing.Point(190, 106)
        Me.UserNumer10.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer10.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer10.Name = "UserNumer10"
        Me.UserNumer10.OnPanel = True
        Me.UserNumer10.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer10.TabIndex = 25
        Me.UserNumer10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer10.UseFrameWork = False
        'UserNumer9
        Me.UserNumer9.DecimalPlaces = 2
        Me.UserNumer9.Location = New System.Drawing.Point(190, 84)
        Me.UserNumer9.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer9.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer9.Name = "UserNumer9"
        Me.UserNumer9.OnPanel = True
        Me.UserNumer9.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer9.TabIndex = 24
        Me.UserNumer9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer9.UseFrameWork = False
        'UserNumer8
        Me.UserNumer8.DecimalPlaces = 2
        Me.UserNumer8.Location = New System.Drawing.Point(190, 62)
        Me.UserNumer8.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer8.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer8.Name = "UserNumer8"
        Me.UserNumer8.OnPanel = True
        Me.UserNumer8.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer8.TabIndex = 23
        Me.UserNumer8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer8.UseFrameWork = False
        'UserNumer7
        Me.UserNumer7.DecimalPlaces = 2
        Me.UserNumer7.Location = New System.Drawing.Point(190, 40)
        Me.UserNumer7.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer7.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer7.Name = "UserNumer7"
        Me.UserNumer7.OnPanel = True
        Me.UserNumer7.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer7.TabIndex = 22
        Me.UserNumer7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer7.UseFrameWork = False
        'UserNumer6
        Me.UserNumer6.DecimalPlaces = 2
        Me.UserNumer6.Location = New System.Drawing.Point(190, 18)
        Me.UserNumer6.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer6.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer6.Name = "UserNumer6"
        Me.UserNumer6.OnPanel = True
        Me.UserNumer6.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer6.TabIndex = 21
        Me.UserNumer6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer6.UseFrameWork = False
        'UserNumer5
        Me.UserNumer5.DecimalPlaces = 2
        Me.UserNumer5.Location = New System.Drawing.Point(29, 106)
        Me.UserNumer5.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer5.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer5.Name = "UserNumer5"
        Me.UserNumer5.OnPanel = True
        Me.UserNumer5.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer5.TabIndex = 20
        Me.UserNumer5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer5.UseFrameWork = False
        'UserNumer4
        Me.UserNumer4.DecimalPlaces = 2
        Me.UserNumer4.Location = New System.Drawing.Point(29, 84)
        Me.UserNumer4.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer4.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer4.Name = "UserNumer4"
        Me.UserNumer4.OnPanel = True
        Me.UserNumer4.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer4.TabIndex = 19
        Me.UserNumer4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer4.UseFrameWork = False
        'UserNumer3
        Me.UserNumer3.DecimalPlaces = 2
        Me.UserNumer3.Location = New System.Drawing.Point(29, 62)
        Me.UserNumer3.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer3.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer3.Name = "UserNumer3"
        Me.UserNumer3.OnPanel = True
        Me.UserNumer3.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer3.TabIndex = 18
        Me.UserNumer3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer3.UseFrameWork = False
        'UserNumer2
        Me.UserNumer2.DecimalPlaces = 2
        Me.UserNumer2.Location = New System.Drawing.Point(29, 40)
        Me.UserNumer2.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer2.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer2.Name = "UserNumer2"
        Me.UserNumer2.OnPanel = True
        Me.UserNumer2.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer2.TabIndex = 17
        Me.UserNumer2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer2.UseFrameWork = False
        'UserNumer1
        Me.UserNumer1.DecimalPlaces = 2
        Me.UserNumer1.Location = New System.Drawing.Point(29, 18)
        Me.UserNumer1.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.UserNumer1.Minimum = New Decimal(New Integer() {999999, 0, 0, -2147483648})
        Me.UserNumer1.Name = "UserNumer1"
        Me.UserNumer1.OnPanel = True
        Me.UserNumer1.Size = New System.Drawing.Size(120, 20)
        Me.UserNumer1.TabIndex = 16
        Me.UserNumer1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UserNumer1.UseFrameWork = False
        'SF4_Label6
        Me.SF4_Label6.AutoSize = True
        Me.SF4_Label6.Location = New System.Drawing.Point(168, 108)
        Me.SF4_Label6.Name = "SF4_Label6"
        Me.SF4_Label6.Size = New System.Drawing.Size(22, 13)
        Me.SF4_Label6.TabIndex = 15
        Me.SF4_Label6.Text = "10."
        'SF4_Label7
        Me.SF4_Label7.AutoSize = True
        Me.SF4_Label7.Location = New System.Drawing.Point(168, 86)
        Me.SF4_Label7.Name = "SF4_Label7"
        Me.SF4_Label7.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label7.TabIndex = 14
        Me.SF4_Label7.Text = "9."
        'SF4_Label8
        Me.SF4_Label8.AutoSize = True
        Me.SF4_Label8.Location = New System.Drawing.Point(168, 64)
        Me.SF4_Label8.Name = "SF4_Label8"
        Me.SF4_Label8.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label8.TabIndex = 13
        Me.SF4_Label8.Text = "8."
        'SF4_Label9
        Me.SF4_Label9.AutoSize = True
        Me.SF4_Label9.Location = New System.Drawing.Point(168, 42)
        Me.SF4_Label9.Name = "SF4_Label9"
        Me.SF4_Label9.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label9.TabIndex = 12
        Me.SF4_Label9.Text = "7."
        'SF4_Label10
        Me.SF4_Label10.AutoSize = True
        Me.SF4_Label10.Location = New System.Drawing.Point(168, 20)
        Me.SF4_Label10.Name = "SF4_Label10"
        Me.SF4_Label10.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label10.TabIndex = 11
        Me.SF4_Label10.Text = "6."
        'SF4_Label1
        Me.SF4_Label1.AutoSize = True
        Me.SF4_Label1.Location = New System.Drawing.Point(7, 108)
        Me.SF4_Label1.Name = "SF4_Label1"
        Me.SF4_Label1.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label1.TabIndex = 10
        Me.SF4_Label1.Text = "5."
        'SF4_Label2
        Me.SF4_Label2.AutoSize = True
        Me.SF4_Label2.Location = New System.Drawing.Point(7, 86)
        Me.SF4_Label2.Name = "SF4_Label2"
        Me.SF4_Label2.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label2.TabIndex = 9
        Me.SF4_Label2.Text = "4."
        'SF4_Label3
        Me.SF4_Label3.AutoSize = True
        Me.SF4_Label3.Location = New System.Drawing.Point(7, 64)
        Me.SF4_Label3.Name = "SF4_Label3"
        Me.SF4_Label3.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label3.TabIndex = 8
        Me.SF4_Label3.Text = "3."
        'SF4_Label4
        Me.SF4_Label4.AutoSize = True
        Me.SF4_Label4.Location = New System.Drawing.Point(7, 42)
        Me.SF4_Label4.Name = "SF4_Label4"
        Me.SF4_Label4.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label4.TabIndex = 7
        Me.SF4_Label4.Text = "2."
        'SF4_Label5
        Me.SF4_Label5.AutoSize = True
        Me.SF4_Label5.Location = New System.Drawing.Point(7, 20)
        Me.SF4_Label5.Name = "SF4_Label5"
        Me.SF4_Label5.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label5.TabIndex = 6
        Me.SF4_Label5.Text = "1."
        'GroupUserStrings
        Me.GroupUserStrings.BackColor = System.Drawing.Color.Transparent
        Me.GroupUserStrings.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupUserStrings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString10)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString9)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString8)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString7)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString6)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString5)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString4)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString3)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString2)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString10)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString9)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString8)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString7)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString6)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString5)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString4)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString3)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString2)
        Me.GroupUserStrings.Controls.Add(Me.LabelUserString1)
        Me.GroupUserStrings.Controls.Add(Me.TextBoxUserString1)
        Me.GroupUserStrings.IsShadowEnabled = True
        Me.GroupUserStrings.Location = New System.Drawing.Point(9, 8)
        Me.GroupUserStrings.Name = "GroupUserStrings"
        Me.GroupUserStrings.Size = New System.Drawing.Size(646, 257)
        Me.GroupUserStrings.TabIndex = 3
        Me.GroupUserStrings.TabStop = False
        Me.GroupUserStrings.Text = "User Strings"
        'TextBoxUserString10
        Me.TextBoxUserString10.Location = New System.Drawing.Point(29, 215)
        Me.TextBoxUserString10.Name = "TextBoxUserString10"
        Me.TextBoxUserString10.OnPanel = True
        Me.TextBoxUserString10.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString10.TabIndex = 19
        'TextBoxUserString9
        Me.TextBoxUserString9.Location = New System.Drawing.Point(29, 193)
        Me.TextBoxUserString9.Name = "TextBoxUserString9"
        Me.TextBoxUserString9.OnPanel = True
        Me.TextBoxUserString9.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString9.TabIndex = 18
        'TextBoxUserString8
        Me.TextBoxUserString8.Location = New System.Drawing.Point(29, 171)
        Me.TextBoxUserString8.Name = "TextBoxUserString8"
        Me.TextBoxUserString8.OnPanel = True
        Me.TextBoxUserString8.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString8.TabIndex = 17
        'TextBoxUserString7
        Me.TextBoxUserString7.Location = New System.Drawing.Point(29, 149)
        Me.TextBoxUserString7.Name = "TextBoxUserString7"
        Me.TextBoxUserString7.OnPanel = True
        Me.TextBoxUserString7.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString7.TabIndex = 16
        'TextBoxUserString6
        Me.TextBoxUserString6.Location = New System.Drawing.Point(29, 127)
        Me.TextBoxUserString6.Name = "TextBoxUserString6"
        Me.TextBoxUserString6.OnPanel = True
        Me.TextBoxUserString6.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString6.TabIndex = 15
        'TextBoxUserString5
        Me.TextBoxUserString5.Location = New System.Drawing.Point(29, 105)
        Me.TextBoxUserString5.Name = "TextBoxUserString5"
        Me.TextBoxUserString5.OnPanel = True
        Me.TextBoxUserString5.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString5.TabIndex = 14
        'TextBoxUserString4
        Me.TextBoxUserString4.Location = New System.Drawing.Point(29, 83)
        Me.TextBoxUserString4.Name = "TextBoxUserString4"
        Me.TextBoxUserString4.OnPanel = True
        Me.TextBoxUserString4.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString4.TabIndex = 13
        'TextBoxUserString3
        Me.TextBoxUserString3.Location = New System.Drawing.Point(29, 61)
        Me.TextBoxUserString3.Name = "TextBoxUserString3"
        Me.TextBoxUserString3.OnPanel = True
        Me.TextBoxUserString3.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString3.TabIndex = 12
        'TextBoxUserString2
        Me.TextBoxUserString2.Location = New System.Drawing.Point(29, 39)
        Me.TextBoxUserString2.Name = "TextBoxUserString2"
        Me.TextBoxUserString2.OnPanel = True
        Me.TextBoxUserString2.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString2.TabIndex = 11
        'LabelUserString10
        Me.LabelUserString10.AutoSize = True
        Me.LabelUserString10.Location = New System.Drawing.Point(7, 218)
        Me.LabelUserString10.Name = "LabelUserString10"
        Me.LabelUserString10.Size = New System.Drawing.Size(22, 13)
        Me.LabelUserString10.TabIndex = 10
        Me.LabelUserString10.Text = "10."
        'LabelUserString9
        Me.LabelUserString9.AutoSize = True
        Me.LabelUserString9.Location = New System.Drawing.Point(7, 196)
        Me.LabelUserString9.Name = "LabelUserString9"
        Me.LabelUserString9.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString9.TabIndex = 9
        Me.LabelUserString9.Text = "9."
        'LabelUserString8
        Me.LabelUserString8.AutoSize = True
        Me.LabelUserString8.Location = New System.Drawing.Point(7, 174)
        Me.LabelUserString8.Name = "LabelUserString8"
        Me.LabelUserString8.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString8.TabIndex = 8
        Me.LabelUserString8.Text = "8."
        'LabelUserString7
        Me.LabelUserString7.AutoSize = True
        Me.LabelUserString7.Location = New System.Drawing.Point(7, 152)
        Me.LabelUserString7.Name = "LabelUserString7"
        Me.LabelUserString7.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString7.TabIndex = 7
        Me.LabelUserString7.Text = "7."
        'LabelUserString6
        Me.LabelUserString6.AutoSize = True
        Me.LabelUserString6.Location = New System.Drawing.Point(7, 130)
        Me.LabelUserString6.Name = "LabelUserString6"
        Me.LabelUserString6.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString6.TabIndex = 6
        Me.LabelUserString6.Text = "6."
        'LabelUserString5
        Me.LabelUserString5.AutoSize = True
        Me.LabelUserString5.Location = New System.Drawing.Point(7, 108)
        Me.LabelUserString5.Name = "LabelUserString5"
        Me.LabelUserString5.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString5.TabIndex = 5
        Me.LabelUserString5.Text = "5."
        'LabelUserString4
        Me.LabelUserString4.AutoSize = True
        Me.LabelUserString4.Location = New System.Drawing.Point(7, 86)
        Me.LabelUserString4.Name = "LabelUserString4"
        Me.LabelUserString4.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString4.TabIndex = 4
        Me.LabelUserString4.Text = "4."
        'LabelUserString3
        Me.LabelUserString3.AutoSize = True
        Me.LabelUserString3.Location = New System.Drawing.Point(7, 64)
        Me.LabelUserString3.Name = "LabelUserString3"
        Me.LabelUserString3.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString3.TabIndex = 3
        Me.LabelUserString3.Text = "3."
        'LabelUserString2
        Me.LabelUserString2.AutoSize = True
        Me.LabelUserString2.Location = New System.Drawing.Point(7, 42)
        Me.LabelUserString2.Name = "LabelUserString2"
        Me.LabelUserString2.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString2.TabIndex = 2
        Me.LabelUserString2.Text = "2."
        'LabelUserString1
        Me.LabelUserString1.AutoSize = True
        Me.LabelUserString1.Location = New System.Drawing.Point(7, 20)
        Me.LabelUserString1.Name = "LabelUserString1"
        Me.LabelUserString1.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString1.TabIndex = 1
        Me.LabelUserString1.Text = "1."
        'TextBoxUserString1
        Me.TextBoxUserString1.Location = New System.Drawing.Point(29, 17)
        Me.TextBoxUserString1.Name = "TextBoxUserString1"
        Me.TextBoxUserString1.OnPanel = True
        Me.TextBoxUserString1.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString1.TabIndex = 0
        'RibbonPanel10
        Me.RibbonPanel10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel10.Controls.Add(Me.WebControl2)
        Me.RibbonPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel10.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel10.Name = "RibbonPanel10"
        Me.RibbonPanel10.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel10.Size = New System.Drawing.Size(673, 412)
        Me.RibbonPanel10.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor2
        Me.RibbonPanel10.Style.BackColorGradientAngle = 90
        Me.RibbonPanel10.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor
        Me.RibbonPanel10.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel10.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel10.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel10.Style.BorderLeftWidth = 1
        Me.RibbonPanel10.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel10.Style.BorderRightWidth = 1
        Me.RibbonPanel10.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel10.Style.BorderTopWidth = 1
        Me.RibbonPanel10.Style.CornerDiameter = 4
        Me.RibbonPanel10.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel10.TabIndex = 3
        Me.RibbonPanel10.Visible = False
        'WebControl2
        Me.WebControl2.AutoSize = True
        Me.WebControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebControl2.Innerhtml = ""
        Me.WebControl2.Location = New System.Drawing.Point(3, 0)
        Me.WebControl2.Name = "WebControl2"
        Me.WebControl2.Size = New System.Drawing.Size(667, 409)
        Me.WebControl2.TabIndex = 0
        'RibbonPanel9
        Me.RibbonPanel9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel9.Controls.Add(Me.WebControl1)
        Me.RibbonPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel9.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel9.Name = "RibbonPanel9"
        Me.RibbonPanel9.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel9.Size = New System.Drawing.Size(673, 412)
        Me.RibbonPanel9.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor2
        Me.RibbonPanel9.Style.BackColorGradientAngle = 90
        Me.RibbonPanel9.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor
        Me.RibbonPanel9.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel9.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel9.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel9.Style.BorderLeftWidth = 1
        Me.RibbonPanel9.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel9.Style.BorderRightWidth = 1
        Me.RibbonPanel9.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel9.Style.BorderTopWidth = 1
        Me.RibbonPanel9.Style.CornerDiameter = 4
        Me.RibbonPanel9.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel9.TabIndex = 2
        Me.RibbonPanel9.Visible = False
        'WebControl1
        Me.WebControl1.AutoSize = True
        Me.WebControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebControl1.Innerhtml = ""
        Me.WebControl1.Location = New System.Drawing.Point(3, 0)
        Me.WebControl1.Name = "WebControl1"
        Me.WebControl1.Size = New System.Drawing.Size(667, 409)
        Me.WebControl1.TabIndex = 0
        'RibbonPanel2
        Me.RibbonPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel2.Controls.Add(Me.GroupDescription)
        Me.RibbonPanel2.Controls.Add(Me.PictureBox1)
        Me.RibbonPanel2.Controls.Add(Me.group_image_settings)
        Me.RibbonPanel2.Controls.Add(Me.buttonImageBrowse)
        Me.RibbonPanel2.Controls.Add(Me.buttonImageRemove)
        Me.RibbonPanel2.Controls.Add(Me.viewimage)
        Me.RibbonPanel2.Controls.Add(Me.labelnoimage)
        Me.RibbonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel2.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel2.Name = "RibbonPanel2"
        Me.RibbonPanel2.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel2.Size = New System.Drawing.Size(673, 412)
        Me.RibbonPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor2
        Me.RibbonPanel2.Style.BackColorGradientAngle = 90
        Me.RibbonPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor
        Me.RibbonPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderBottomWidth = 1
        Me.RibbonPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderLeftWidth = 1
        Me.RibbonPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderRightWidth = 1
        Me.RibbonPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderTopWidth = 1
        Me.RibbonPanel2.Style.CornerDiameter = 4
        Me.RibbonPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel2.TabIndex = 6
        Me.RibbonPanel2.Visible = False
        'GroupDescription
        Me.GroupDescription.BackColor = System.Drawing.Color.Transparent
        Me.GroupDescription.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupDescription.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupDescription.Controls.Add(Me.txtDescription)
        Me.GroupDescription.Controls.Add(Me.LabelDescription)
        Me.GroupDescription.IsShadowEnabled = True
        Me.GroupDescription.Location = New System.Drawing.Point(15, 124)
        Me.GroupDescription.Name = "GroupDescription"
        Me.GroupDescription.Size = New System.Drawing.Size(324, 173)
        Me.GroupDescription.TabIndex = 14
        Me.GroupDescription.TabStop = False
        Me.GroupDescription.Text = "#Settings#"
        'txtDescription
        Me.txtDescription.Location = New System.Drawing.Point(6, 39)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.OnPanel = True
        Me.txtDescription.Size = New System.Drawing.Size(312, 107)
        Me.txtDescription.TabIndex = 9
        'LabelDescription
        Me.LabelDescription.AutoSize = True
        Me.LabelDescription.Location = New System.Drawing.Point(6, 23)
        Me.LabelDescription.Name = "LabelDescription"
        Me.LabelDescription.Size = New System.Drawing.Size(74, 13)
        Me.LabelDescription.TabIndex = 8
        Me.LabelDescription.Text = "#Description#"
        'PictureBox1
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.LorraVik.My.Resources.Resources.glass
        Me.PictureBox1.InitialImage = Global.LorraVik.My.Resources.Resources.glass
        Me.PictureBox1.Location = New System.Drawing.Point(350, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        'group_image_settings
        Me.group_image_settings.BackColor = System.Drawing.Color.Transparent
        Me.group_image_settings.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_image_settings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_image_settings.Controls.Add(Me.text_image_alt)
        Me.group_image_settings.Controls.Add(Me.label_image_alt)
        Me.group_image_settings.IsShadowEnabled = True
        Me.group_image_settings.Location = New System.Drawing.Point(15, 8)
        Me.group_image_settings.Name = "group_image_settings"
        Me.group_image_settings.Size = New System.Drawing.Size(324, 88)
        Me.group_image_settings.TabIndex = 10
        Me.group_image_settings.TabStop = False
        Me.group_image_settings.Text = "#Image Settings#"
        'text_image_alt
        Me.text_image_alt.Location = New System.Drawing.Point(6, 39)
        Me.text_image_alt.Name = "text_image_alt"
        Me.text_image_alt.OnPanel = True
        Me.text_image_alt.Size = New System.Drawing.Size(280, 20)
        Me.text_image_alt.TabIndex = 9
        'label_image_alt
        Me.label_image_alt.AutoSize = True
        Me.label_image_alt.Location = New System.Drawing.Point(6, 23)
        Me.label_image_alt.Name = "label_image_alt"
        Me.label_image_alt.Size = New System.Drawing.Size(87, 13)
        Me.label_image_alt.TabIndex = 8
        Me.label_image_alt.Text = "#Alternate Text#"
        'buttonImageBrowse
        Me.buttonImageBrowse.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonImageBrowse.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonImageBrowse.Location = New System.Drawing.Point(276, 98)
        Me.buttonImageBrowse.Name = "buttonImageBrowse"
        Me.buttonImageBrowse.OnPanel = True
        Me.buttonImageBrowse.Size = New System.Drawing.Size(64, 24)
        Me.buttonImageBrowse.TabIndex = 9
        Me.buttonImageBrowse.text = "#browse#"
        Me.buttonImageBrowse.text = "#browse#"
        'buttonImageRemove
        Me.buttonImageRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonImageRemove.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonImageRemove.Location = New System.Drawing.Point(212, 98)
        Me.buttonImageRemove.Name = "buttonImageRemove"
        Me.buttonImageRemove.OnPanel = True
        Me.buttonImageRemove.Size = New System.Drawing.Size(64, 24)
        Me.buttonImageRemove.TabIndex = 8
        Me.buttonImageRemove.text = "#remove#"
        Me.buttonImageRemove.text = "#remove#"
        'viewimage
        Me.viewimage.BackColor = System.Drawing.Color.Transparent
        Me.viewimage.Location = New System.Drawing.Point(350, 42)
        Me.viewimage.MinimumSize = New System.Drawing.Size(272, 234)
        Me.viewimage.Name = "viewimage"
        Me.viewimage.Size = New System.Drawing.Size(272, 234)
        Me.viewimage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.viewimage.TabIndex = 7
        Me.viewimage.TabStop = False
        'labelnoimage
        Me.labelnoimage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelnoimage.Location = New System.Drawing.Point(365, 88)
        Me.labelnoimage.Name = "labelnoimage"
        Me.labelnoimage.Size = New System.Drawing.Size(176, 103)
        Me.labelnoimage.TabIndex = 12
        Me.labelnoimage.Text = "#No Image Loaded#"
        Me.labelnoimage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'RibbonPanel3
        Me.RibbonPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel3.Controls.Add(Me.textIntro)
        Me.RibbonPanel3.Controls.Add(Me.labelInto)
        Me.RibbonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel3.Location = New System.Drawing.Point(0, 25)
        Me.RibbonPanel3.Name = "RibbonPanel3"
        Me.RibbonPanel3.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel3.Size = New System.Drawing.Size(673, 412)
        Me.RibbonPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor2
        Me.RibbonPanel3.Style.BackColorGradientAngle = 90
        Me.RibbonPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackColor
        Me.RibbonPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel3.Style.BorderBottomWidth = 1
        Me.RibbonPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel3.Style.BorderLeftWidth = 1
        Me.RibbonPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel3.Style.BorderRightWidth = 1
        Me.RibbonPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel3.Style.BorderTopWidth = 1
        Me.RibbonPanel3.Style.CornerDiameter = 4
        Me.RibbonPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel3.TabIndex = 7
        Me.RibbonPanel3.Visible = False
        'textIntro
        Me.textIntro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textIntro.Location = New System.Drawing.Point(13, 31)
        Me.textIntro.MaxLength = 0
        Me.textIntro.Multiline = True
        Me.textIntro.Name = "textIntro"
        Me.textIntro.OnPanel = True
        Me.textIntro.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.textIntro.Size = New System.Drawing.Size(644, 360)
        Me.textIntro.TabIndex = 15
        'labelInto
        Me.labelInto.AutoSize = True
        Me.labelInto.BackColor = System.Drawing.Color.Transparent
        Me.labelInto.Location = New System.Drawing.Point(13, 15)
        Me.labelInto.Name = "labelInto"
        Me.labelInto.Size = New System.Drawing.Size(42, 13)
        Me.labelInto.TabIndex = 14
        Me.labelInto.Text = "#Intro#"
        'CategoryMain
        Me.CategoryMain.Checked = True
        Me.CategoryMain.ImagePaddingHorizontal = 8
        Me.CategoryMain.Name = "CategoryMain"
        Me.CategoryMain.Panel = Me.RibbonPanel8
        Me.CategoryMain.Text = "&Main"
        'CategoryIntro
        Me.CategoryIntro.ImagePaddingHorizontal = 8
        Me.CategoryIntro.Name = "CategoryIntro"
        Me.CategoryIntro.Panel = Me.RibbonPanel3
        Me.CategoryIntro.Text = "Intro Text"
        'CategoryImage
        Me.CategoryImage.ImagePaddingHorizontal = 8
        Me.CategoryImage.Name = "CategoryImage"
        Me.CategoryImage.Panel = Me.RibbonPanel2
        Me.CategoryImage.Text = "&Image"
        'CategoryHotSpot1
        Me.CategoryHotSpot1.ImagePaddingHorizontal = 8
        Me.CategoryHotSpot1.Name = "CategoryHotSpot1"
        Me.CategoryHotSpot1.Panel = Me.RibbonPanel9
        Me.CategoryHotSpot1.Text = "HotSpot&1"
        'CategoryHotSpot2
        Me.CategoryHotSpot2.ImagePaddingHorizontal = 8
        Me.CategoryHotSpot2.Name = "CategoryHotSpot2"
        Me.CategoryHotSpot2.Panel = Me.RibbonPanel10
        Me.CategoryHotSpot2.Text = "HotSpot&2"
        'CategoryUserKeys
        Me.CategoryUserKeys.ImagePaddingHorizontal = 8
        Me.CategoryUserKeys.Name = "CategoryUserKeys"
        Me.CategoryUserKeys.Panel = Me.RibbonPanel1
        Me.CategoryUserKeys.Text = "&UserKeys"
        'CategoryPreview
        Me.CategoryPreview.ImagePaddingHorizontal = 8
        Me.CategoryPreview.Name = "CategoryPreview"
        Me.CategoryPreview.Panel = Me.RibbonPanel11
        Me.CategoryPreview.Text = "&Advanced"
        'Bar3
        Me.Bar3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelStatus, Me.ButtonPublish, Me.LabelItem2, Me.ItemContainer1})
        Me.Bar3.Location = New System.Drawing.Point(0, 439)
        Me.Bar3.Name = "Bar3"
        Me.Bar3.Size = New System.Drawing.Size(673, 27)
        Me.Bar3.Stretch = True
        Me.Bar3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar3.TabIndex = 3
        Me.Bar3.TabStop = False
        Me.Bar3.Text = "Bar3"
        'LabelStatus
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.PaddingRight = 100
        Me.LabelStatus.Text = "View..."
        'ButtonPublish
        Me.ButtonPublish.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonPublish.ImagePaddingHorizontal = 8
        Me.ButtonPublish.Name = "ButtonPublish"
        Me.ButtonPublish.Text = "&Publish"
        'LabelItem2
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Stretch = True
        'ItemContainer1
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonSave, Me.ButtonCancel})
        'ButtonSave
        Me.ButtonSave.Enabled = False
        Me.ButtonSave.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonSave.ImagePaddingHorizontal = 8
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Text = "&Save"
        'ButtonCancel
        Me.ButtonCancel.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonCancel.ImagePaddingHorizontal = 8
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Text = "&Close"
        'SF4Tooltip
        Me.SF4Tooltip.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SF4Tooltip.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        'SF4ErrorMessage
        Me.SF4ErrorMessage.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SF4ErrorMessage.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        'CategoryPanel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RibbonControl3)
        Me.Controls.Add(Me.Bar3)
        Me.Name = "CategoryPanel"
        Me.Size = New System.Drawing.Size(673, 466)
        Me.RibbonControl3.ResumeLayout(False)
        Me.RibbonControl3.PerformLayout()
        Me.RibbonPanel8.ResumeLayout(False)
        Me.RibbonPanel8.PerformLayout()
        Me.group_metadata.ResumeLayout(False)
        Me.group_metadata.PerformLayout()
        Me.RibbonPanel11.ResumeLayout(False)
        Me.GroupAltIncFile.ResumeLayout(False)
        Me.GroupAltIncFile.PerformLayout()
        Me.RibbonPanel1.ResumeLayout(False)
        Me.GroupUserFlag.ResumeLayout(False)
        Me.GroupUserFlag.PerformLayout()
        Me.GroupUserNumber.ResumeLayout(False)
        Me.GroupUserNumber.PerformLayout()
        CType(Me.UserNumer10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNumer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupUserStrings.ResumeLayout(False)
        Me.GroupUserStrings.PerformLayout()
        Me.RibbonPanel10.ResumeLayout(False)
        Me.RibbonPanel10.PerformLayout()
        Me.RibbonPanel9.ResumeLayout(False)
        Me.RibbonPanel9.PerformLayout()
        Me.RibbonPanel2.ResumeLayout(False)
        Me.RibbonPanel2.PerformLayout()
        Me.GroupDescription.ResumeLayout(False)
        Me.GroupDescription.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_image_settings.ResumeLayout(False)
        Me.group_image_settings.PerformLayout()
        CType(Me.viewimage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonPanel3.ResumeLayout(False)
        Me.RibbonPanel3.PerformLayout()
        CType(Me.Bar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
