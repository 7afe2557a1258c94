Partial Class ProductPanel
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RibbonControl2 = New DevComponents.DotNetBar.RibbonControl
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel
        Me.SF4_CheckBox_Focus = New LorraVik.Controls.SF4_CheckBox
        Me.group_out_of_stock = New LorraVik.Controls.SF4_GroupBox
        Me.txt_out_of_stock = New LorraVik.Controls.SF4_TextBox
        Me.Chk_out_of_stock = New LorraVik.Controls.SF4_CheckBox
        Me.checkExclude = New LorraVik.Controls.SF4_CheckBox
        Me.group_shipping = New LorraVik.Controls.SF4_GroupBox
        Me.combo_shipping_weights = New LorraVik.Controls.SF4_TextBox
        Me.up_down_shipping_fixedPrice = New LorraVik.Controls.SF4_NumericUpDown
        Me.label_weight = New LorraVik.Controls.SF4_Label
        Me.label_price_adjustment = New LorraVik.Controls.SF4_Label
        Me.check_shipping_apply = New LorraVik.Controls.SF4_CheckBox
        Me.group_tax = New LorraVik.Controls.SF4_GroupBox
        Me.comboTaxItems = New LorraVik.Controls.SF4_ComboBox
        Me.check_tax_exclude = New LorraVik.Controls.SF4_CheckBox
        Me.label_tax_rate = New LorraVik.Controls.SF4_Label
        Me.group_metadata = New LorraVik.Controls.SF4_GroupBox
        Me.textKeywords = New LorraVik.Controls.SF4_TextBox
        Me.label_keywords = New LorraVik.Controls.SF4_Label
        Me.text_metadescription = New LorraVik.Controls.SF4_TextBox
        Me.label_metadescription = New LorraVik.Controls.SF4_Label
        Me.text_metatitle = New LorraVik.Controls.SF4_TextBox
        Me.label_metatitle = New LorraVik.Controls.SF4_Label
        Me.textDetailedDesc = New LorraVik.Controls.SF4_TextBox
        Me.labelDesc = New LorraVik.Controls.SF4_Label
        Me.textShortDesc = New LorraVik.Controls.SF4_TextBox
        Me.labelShortDesc = New LorraVik.Controls.SF4_Label
        Me.textShopkeeperID = New LorraVik.Controls.SF4_TextBox
        Me.up_down_default_qauntity = New LorraVik.Controls.SF4_NumericUpDown
        Me.up_down_price = New LorraVik.Controls.SF4_NumericUpDown
        Me.label_shopkeeper_id = New LorraVik.Controls.SF4_Label
        Me.label_quantity = New LorraVik.Controls.SF4_Label
        Me.label_price = New LorraVik.Controls.SF4_Label
        Me.textName = New LorraVik.Controls.SF4_TextBox
        Me.labelName = New LorraVik.Controls.SF4_Label
        Me.RibbonPanel6 = New DevComponents.DotNetBar.RibbonPanel
        Me.GroupAdditionalImages = New LorraVik.Controls.SF4_GroupBox
        Me.SF4_Button2 = New LorraVik.Controls.SF4_Button
        Me.SF4_Button1 = New LorraVik.Controls.SF4_Button
        Me.buttonImage3 = New LorraVik.Controls.SF4_Button
        Me.buttonImage2 = New LorraVik.Controls.SF4_Button
        Me.TextAltImage3 = New LorraVik.Controls.SF4_TextBox
        Me.LabelAlternativeText3 = New LorraVik.Controls.SF4_Label
        Me.TextImage3 = New LorraVik.Controls.SF4_TextBox
        Me.LabelImage3 = New LorraVik.Controls.SF4_Label
        Me.TextAltImage2 = New LorraVik.Controls.SF4_TextBox
        Me.LabelAlternativeText2 = New LorraVik.Controls.SF4_Label
        Me.TextImage2 = New LorraVik.Controls.SF4_TextBox
        Me.LabelImage2 = New LorraVik.Controls.SF4_Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.group_image_settings = New LorraVik.Controls.SF4_GroupBox
        Me.text_image_alt = New LorraVik.Controls.SF4_TextBox
        Me.label_image_alt = New LorraVik.Controls.SF4_Label
        Me.groupBoxSeparator = New LorraVik.Controls.SF4_GroupBox
        Me.up_down_ThumbHeight = New LorraVik.Controls.SF4_NumericUpDown
        Me.up_down_ThumbWidth = New LorraVik.Controls.SF4_NumericUpDown
        Me.radioThumbHeight = New LorraVik.Controls.SF4_RadioButton
        Me.labelThumbHeight = New LorraVik.Controls.SF4_Label
        Me.radioThumbWidth = New LorraVik.Controls.SF4_RadioButton
        Me.labelThumbWidth = New LorraVik.Controls.SF4_Label
        Me.labelThumbnail = New LorraVik.Controls.SF4_Label
        Me.buttonImageBrowse = New LorraVik.Controls.SF4_Button
        Me.buttonImageRemove = New LorraVik.Controls.SF4_Button
        Me.viewimage = New System.Windows.Forms.PictureBox
        Me.labelnoimage = New LorraVik.Controls.SF4_Label
        Me.RibbonPanel10 = New DevComponents.DotNetBar.RibbonPanel
        Me.label_rel_xml_6 = New LorraVik.Controls.SF4_Label
        Me.combo_related_6 = New LorraVik.Controls.SF4_ComboBox
        Me.label_related_6 = New LorraVik.Controls.SF4_Label
        Me.label_rel_xml_5 = New LorraVik.Controls.SF4_Label
        Me.combo_related_5 = New LorraVik.Controls.SF4_ComboBox
        Me.label_related_5 = New LorraVik.Controls.SF4_Label
        Me.label_rel_xml_4 = New LorraVik.Controls.SF4_Label
        Me.combo_related_4 = New LorraVik.Controls.SF4_ComboBox
        Me.label_related_4 = New LorraVik.Controls.SF4_Label
        Me.label_rel_xml_3 = New LorraVik.Controls.SF4_Label
        Me.combo_related_3 = New LorraVik.Controls.SF4_ComboBox
        Me.label_related_3 = New LorraVik.Controls.SF4_Label
        Me.label_rel_xml_2 = New LorraVik.Controls.SF4_Label
        Me.combo_related_2 = New LorraVik.Controls.SF4_ComboBox
        Me.label_related_2 = New LorraVik.Controls.SF4_Label
        Me.label_rel_xml_1 = New LorraVik.Controls.SF4_Label
        Me.combo_related_1 = New LorraVik.Controls.SF4_ComboBox
        Me.label_related_1 = New LorraVik.Controls.SF4_Label
        Me.RibbonPanel7 = New DevComponents.DotNetBar.RibbonPanel
        Me.GroupAltIncFile = New LorraVik.Controls.SF4_GroupBox
        Me.textboxCATAltClass = New LorraVik.Controls.SF4_TextBox
        Me.LabelAltCATClass = New LorraVik.Controls.SF4_Label
        Me.textboxCATAltinc = New LorraVik.Controls.SF4_TextBox
        Me.LabelAltCATINCFile = New LorraVik.Controls.SF4_Label
        Me.textboxAltinc = New LorraVik.Controls.SF4_TextBox
        Me.LabelAltINCFile = New LorraVik.Controls.SF4_Label
        Me.RibbonPanel9 = New DevComponents.DotNetBar.RibbonPanel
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
        Me.RibbonPanel8 = New DevComponents.DotNetBar.RibbonPanel
        Me.WebControl3 = New WebControl
        Me.RibbonPanel3 = New DevComponents.DotNetBar.RibbonPanel
        Me.WebControl2 = New WebControl
        Me.RibbonPanel2 = New DevComponents.DotNetBar.RibbonPanel
        Me.WebControl1 = New WebControl
        Me.RibbonPanel5 = New DevComponents.DotNetBar.RibbonPanel
        Me.list_categories_destination = New LorraVik.Controls.SF4_Listview
        Me.columnCategoryDestination = New System.Windows.Forms.ColumnHeader
        Me.label_selected_cats = New LorraVik.Controls.SF4_Label
        Me.buttonCategoryRemoveAll = New LorraVik.Controls.SF4_Button
        Me.buttonCategoryRemove = New LorraVik.Controls.SF4_Button
        Me.buttonCategoryAdd = New LorraVik.Controls.SF4_Button
        Me.list_categories_source = New LorraVik.Controls.SF4_Listview
        Me.columnCategorySource = New System.Windows.Forms.ColumnHeader
        Me.label_available_cats = New LorraVik.Controls.SF4_Label
        Me.RibbonPanel4 = New DevComponents.DotNetBar.RibbonPanel
        Me.OptionUp = New LorraVik.Controls.SF4_Button
        Me.OptionDown = New LorraVik.Controls.SF4_Button
        Me.buttonOptionItemDelete = New LorraVik.Controls.SF4_Button
        Me.buttonOptionItemEdit = New LorraVik.Controls.SF4_Button
        Me.buttonOptionItemAdd = New LorraVik.Controls.SF4_Button
        Me.list_option_items = New LorraVik.Controls.SF4_Listview
        Me.column_option_name = New System.Windows.Forms.ColumnHeader
        Me.column_option_value = New System.Windows.Forms.ColumnHeader
        Me.check_exclude_option = New LorraVik.Controls.SF4_CheckBox
        Me.text_option_name = New LorraVik.Controls.SF4_TextBox
        Me.label_option_name = New LorraVik.Controls.SF4_Label
        Me.combo_option_selection = New LorraVik.Controls.SF4_ComboBox
        Me.label_option = New LorraVik.Controls.SF4_Label
        Me.group_option_data = New LorraVik.Controls.SF4_GroupBox
        Me.label_option4 = New LorraVik.Controls.SF4_RadioButton
        Me.label_option3 = New LorraVik.Controls.SF4_RadioButton
        Me.label_option2 = New LorraVik.Controls.SF4_RadioButton
        Me.label_option1 = New LorraVik.Controls.SF4_RadioButton
        Me.label_option4_value = New LorraVik.Controls.SF4_Label
        Me.label_option3_value = New LorraVik.Controls.SF4_Label
        Me.label_option2_value = New LorraVik.Controls.SF4_Label
        Me.label_option1_value = New LorraVik.Controls.SF4_Label
        Me.ProductMain = New DevComponents.DotNetBar.RibbonTabItem
        Me.ProductOptions = New DevComponents.DotNetBar.RibbonTabItem
        Me.ProductCategories = New DevComponents.DotNetBar.RibbonTabItem
        Me.ProductImage = New DevComponents.DotNetBar.RibbonTabItem
        Me.ProductHotSpot1 = New DevComponents.DotNetBar.RibbonTabItem
        Me.ProductHotSpot2 = New DevComponents.DotNetBar.RibbonTabItem
        Me.ProductHotSpot3 = New DevComponents.DotNetBar.RibbonTabItem
        Me.ProductRelated = New DevComponents.DotNetBar.RibbonTabItem
        Me.RibbonUserKeys = New DevComponents.DotNetBar.RibbonTabItem
        Me.ProductPreview = New DevComponents.DotNetBar.RibbonTabItem
        Me.Bar4 = New DevComponents.DotNetBar.Bar
        Me.LabelStatus = New DevComponents.DotNetBar.LabelItem
        Me.ButtonRePublish = New DevComponents.DotNetBar.ButtonItem
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonSave = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.OFDImage = New System.Windows.Forms.OpenFileDialog
        Me.RibbonControl2.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.group_out_of_stock.SuspendLayout()
        Me.group_shipping.SuspendLayout()
        CType(Me.up_down_shipping_fixedPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_tax.SuspendLayout()
        Me.group_metadata.SuspendLayout()
        CType(Me.up_down_default_qauntity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.up_down_price, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonPanel6.SuspendLayout()
        Me.GroupAdditionalImages.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_image_settings.SuspendLayout()
        CType(Me.up_down_ThumbHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.up_down_ThumbWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.viewimage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RibbonPanel10.SuspendLayout()
        Me.RibbonPanel7.SuspendLayout()
        Me.GroupAltIncFile.SuspendLayout()
        Me.RibbonPanel9.SuspendLayout()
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
        Me.RibbonPanel8.SuspendLayout()
        Me.RibbonPanel3.SuspendLayout()
        Me.RibbonPanel2.SuspendLayout()
        Me.RibbonPanel5.SuspendLayout()
        Me.RibbonPanel4.SuspendLayout()
        Me.group_option_data.SuspendLayout()
        CType(Me.Bar4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl2
        '
        Me.RibbonControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RibbonControl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(223, Byte), Integer))
        '
        '
        '
        Me.RibbonControl2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonControl2.BackgroundStyle.BackColorGradientAngle = 90
        Me.RibbonControl2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonControl2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonControl2.BackgroundStyle.BorderBottomWidth = 1
        Me.RibbonControl2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonControl2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonControl2.BackgroundStyle.BorderLeftWidth = 1
        Me.RibbonControl2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonControl2.BackgroundStyle.BorderRightWidth = 1
        Me.RibbonControl2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonControl2.BackgroundStyle.BorderTopWidth = 1
        Me.RibbonControl2.BackgroundStyle.CornerDiameter = 4
        Me.RibbonControl2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel1)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel10)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel6)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel7)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel9)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel8)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel3)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel2)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel5)
        Me.RibbonControl2.Controls.Add(Me.RibbonPanel4)
        Me.RibbonControl2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ProductMain, Me.ProductOptions, Me.ProductCategories, Me.ProductImage, Me.ProductHotSpot1, Me.ProductHotSpot2, Me.ProductHotSpot3, Me.ProductRelated, Me.RibbonUserKeys, Me.ProductPreview})
        Me.RibbonControl2.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.RibbonControl2.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl2.Name = "RibbonControl2"
        Me.RibbonControl2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.RibbonControl2.Size = New System.Drawing.Size(683, 500)
        Me.RibbonControl2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonControl2.TabGroupHeight = 14
        Me.RibbonControl2.TabIndex = 1
        Me.RibbonControl2.Text = "ProductRibbon"
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel1.Controls.Add(Me.SF4_CheckBox_Focus)
        Me.RibbonPanel1.Controls.Add(Me.group_out_of_stock)
        Me.RibbonPanel1.Controls.Add(Me.checkExclude)
        Me.RibbonPanel1.Controls.Add(Me.group_shipping)
        Me.RibbonPanel1.Controls.Add(Me.group_tax)
        Me.RibbonPanel1.Controls.Add(Me.group_metadata)
        Me.RibbonPanel1.Controls.Add(Me.textDetailedDesc)
        Me.RibbonPanel1.Controls.Add(Me.labelDesc)
        Me.RibbonPanel1.Controls.Add(Me.textShortDesc)
        Me.RibbonPanel1.Controls.Add(Me.labelShortDesc)
        Me.RibbonPanel1.Controls.Add(Me.textShopkeeperID)
        Me.RibbonPanel1.Controls.Add(Me.up_down_default_qauntity)
        Me.RibbonPanel1.Controls.Add(Me.up_down_price)
        Me.RibbonPanel1.Controls.Add(Me.label_shopkeeper_id)
        Me.RibbonPanel1.Controls.Add(Me.label_quantity)
        Me.RibbonPanel1.Controls.Add(Me.label_price)
        Me.RibbonPanel1.Controls.Add(Me.textName)
        Me.RibbonPanel1.Controls.Add(Me.labelName)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(683, 471)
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
        Me.RibbonPanel1.TabIndex = 1
        '
        'SF4_CheckBox_Focus
        '
        Me.SF4_CheckBox_Focus.Location = New System.Drawing.Point(-122, 221)
        Me.SF4_CheckBox_Focus.Name = "SF4_CheckBox_Focus"
        Me.SF4_CheckBox_Focus.OnPanel = True
        Me.SF4_CheckBox_Focus.Size = New System.Drawing.Size(106, 17)
        Me.SF4_CheckBox_Focus.TabIndex = 6
        Me.SF4_CheckBox_Focus.TabStop = False
        Me.SF4_CheckBox_Focus.Text = "SF4_CheckBox1"
        Me.SF4_CheckBox_Focus.UseFrameWork = False
        Me.SF4_CheckBox_Focus.UseVisualStyleBackColor = True
        '
        'group_out_of_stock
        '
        Me.group_out_of_stock.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.group_out_of_stock.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_out_of_stock.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_out_of_stock.Controls.Add(Me.txt_out_of_stock)
        Me.group_out_of_stock.Controls.Add(Me.Chk_out_of_stock)
        Me.group_out_of_stock.IsShadowEnabled = True
        Me.group_out_of_stock.Location = New System.Drawing.Point(376, 220)
        Me.group_out_of_stock.Name = "group_out_of_stock"
        Me.group_out_of_stock.Size = New System.Drawing.Size(232, 153)
        Me.group_out_of_stock.TabIndex = 16
        Me.group_out_of_stock.TabStop = False
        Me.group_out_of_stock.Text = "Out Of Stock"
        '
        'txt_out_of_stock
        '
        Me.txt_out_of_stock.Location = New System.Drawing.Point(8, 37)
        Me.txt_out_of_stock.Multiline = True
        Me.txt_out_of_stock.Name = "txt_out_of_stock"
        Me.txt_out_of_stock.OnPanel = False
        Me.txt_out_of_stock.Size = New System.Drawing.Size(200, 84)
        Me.txt_out_of_stock.TabIndex = 18
        '
        'Chk_out_of_stock
        '
        Me.Chk_out_of_stock.BackColor = System.Drawing.Color.Transparent
        Me.Chk_out_of_stock.Location = New System.Drawing.Point(8, 16)
        Me.Chk_out_of_stock.Name = "Chk_out_of_stock"
        Me.Chk_out_of_stock.OnPanel = True
        Me.Chk_out_of_stock.Size = New System.Drawing.Size(102, 17)
        Me.Chk_out_of_stock.TabIndex = 17
        Me.Chk_out_of_stock.Text = "#Out Of Stock#"
        Me.Chk_out_of_stock.UseFrameWork = False
        Me.Chk_out_of_stock.UseVisualStyleBackColor = False
        '
        'checkExclude
        '
        Me.checkExclude.BackColor = System.Drawing.Color.Transparent
        Me.checkExclude.Location = New System.Drawing.Point(376, 379)
        Me.checkExclude.Name = "checkExclude"
        Me.checkExclude.OnPanel = True
        Me.checkExclude.Size = New System.Drawing.Size(191, 17)
        Me.checkExclude.TabIndex = 15
        Me.checkExclude.Text = "#Exclude product from shop build#"
        Me.checkExclude.UseFrameWork = False
        Me.checkExclude.UseVisualStyleBackColor = False
        '
        'group_shipping
        '
        Me.group_shipping.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.group_shipping.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_shipping.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_shipping.Controls.Add(Me.combo_shipping_weights)
        Me.group_shipping.Controls.Add(Me.up_down_shipping_fixedPrice)
        Me.group_shipping.Controls.Add(Me.label_weight)
        Me.group_shipping.Controls.Add(Me.label_price_adjustment)
        Me.group_shipping.Controls.Add(Me.check_shipping_apply)
        Me.group_shipping.IsShadowEnabled = True
        Me.group_shipping.Location = New System.Drawing.Point(376, 112)
        Me.group_shipping.Name = "group_shipping"
        Me.group_shipping.Size = New System.Drawing.Size(232, 102)
        Me.group_shipping.TabIndex = 14
        Me.group_shipping.TabStop = False
        Me.group_shipping.Text = "#Shipping#"
        '
        'combo_shipping_weights
        '
        Me.combo_shipping_weights.Location = New System.Drawing.Point(120, 56)
        Me.combo_shipping_weights.Name = "combo_shipping_weights"
        Me.combo_shipping_weights.OnPanel = True
        Me.combo_shipping_weights.Size = New System.Drawing.Size(88, 20)
        Me.combo_shipping_weights.TabIndex = 4
        '
        'up_down_shipping_fixedPrice
        '
        Me.up_down_shipping_fixedPrice.DecimalPlaces = 2
        Me.up_down_shipping_fixedPrice.Location = New System.Drawing.Point(8, 56)
        Me.up_down_shipping_fixedPrice.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.up_down_shipping_fixedPrice.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.up_down_shipping_fixedPrice.Name = "up_down_shipping_fixedPrice"
        Me.up_down_shipping_fixedPrice.OnPanel = True
        Me.up_down_shipping_fixedPrice.Size = New System.Drawing.Size(88, 20)
        Me.up_down_shipping_fixedPrice.TabIndex = 3
        Me.up_down_shipping_fixedPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_shipping_fixedPrice.UseFrameWork = False
        '
        'label_weight
        '
        Me.label_weight.AutoSize = True
        Me.label_weight.Location = New System.Drawing.Point(120, 40)
        Me.label_weight.Name = "label_weight"
        Me.label_weight.Size = New System.Drawing.Size(55, 13)
        Me.label_weight.TabIndex = 2
        Me.label_weight.Text = "#Weight#"
        '
        'label_price_adjustment
        '
        Me.label_price_adjustment.AutoSize = True
        Me.label_price_adjustment.Location = New System.Drawing.Point(8, 40)
        Me.label_price_adjustment.Name = "label_price_adjustment"
        Me.label_price_adjustment.Size = New System.Drawing.Size(100, 13)
        Me.label_price_adjustment.TabIndex = 1
        Me.label_price_adjustment.Text = "#Price Adjustment#"
        '
        'check_shipping_apply
        '
        Me.check_shipping_apply.Location = New System.Drawing.Point(8, 14)
        Me.check_shipping_apply.Name = "check_shipping_apply"
        Me.check_shipping_apply.OnPanel = True
        Me.check_shipping_apply.Size = New System.Drawing.Size(218, 17)
        Me.check_shipping_apply.TabIndex = 0
        Me.check_shipping_apply.Text = "#Free &Shipping on this product#"
        Me.check_shipping_apply.UseFrameWork = False
        Me.check_shipping_apply.UseVisualStyleBackColor = True
        Me.check_shipping_apply.Visible = False
        '
        'group_tax
        '
        Me.group_tax.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.group_tax.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_tax.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_tax.Controls.Add(Me.comboTaxItems)
        Me.group_tax.Controls.Add(Me.check_tax_exclude)
        Me.group_tax.Controls.Add(Me.label_tax_rate)
        Me.group_tax.IsShadowEnabled = True
        Me.group_tax.Location = New System.Drawing.Point(376, 16)
        Me.group_tax.Name = "group_tax"
        Me.group_tax.Size = New System.Drawing.Size(232, 93)
        Me.group_tax.TabIndex = 13
        Me.group_tax.TabStop = False
        Me.group_tax.Text = "#Tax#"
        '
        'comboTaxItems
        '
        Me.comboTaxItems.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboTaxItems.FormattingEnabled = True
        Me.comboTaxItems.Location = New System.Drawing.Point(8, 48)
        Me.comboTaxItems.Name = "comboTaxItems"
        Me.comboTaxItems.OnPanel = True
        Me.comboTaxItems.Size = New System.Drawing.Size(168, 21)
        Me.comboTaxItems.TabIndex = 2
        Me.comboTaxItems.UseFrameWork = False
        '
        'check_tax_exclude
        '
        Me.check_tax_exclude.BackColor = System.Drawing.Color.Transparent
        Me.check_tax_exclude.Location = New System.Drawing.Point(8, 16)
        Me.check_tax_exclude.Name = "check_tax_exclude"
        Me.check_tax_exclude.OnPanel = True
        Me.check_tax_exclude.Size = New System.Drawing.Size(186, 17)
        Me.check_tax_exclude.TabIndex = 1
        Me.check_tax_exclude.Text = "#This product is exempt from tax#"
        Me.check_tax_exclude.UseFrameWork = False
        Me.check_tax_exclude.UseVisualStyleBackColor = True
        '
        'label_tax_rate
        '
        Me.label_tax_rate.AutoSize = True
        Me.label_tax_rate.BackColor = System.Drawing.Color.Transparent
        Me.label_tax_rate.Location = New System.Drawing.Point(8, 32)
        Me.label_tax_rate.Name = "label_tax_rate"
        Me.label_tax_rate.Size = New System.Drawing.Size(44, 13)
        Me.label_tax_rate.TabIndex = 0
        Me.label_tax_rate.Text = "#Rate#"
        '
        'group_metadata
        '
        Me.group_metadata.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.group_metadata.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_metadata.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_metadata.Controls.Add(Me.textKeywords)
        Me.group_metadata.Controls.Add(Me.label_keywords)
        Me.group_metadata.Controls.Add(Me.text_metadescription)
        Me.group_metadata.Controls.Add(Me.label_metadescription)
        Me.group_metadata.Controls.Add(Me.text_metatitle)
        Me.group_metadata.Controls.Add(Me.label_metatitle)
        Me.group_metadata.IsShadowEnabled = True
        Me.group_metadata.Location = New System.Drawing.Point(8, 270)
        Me.group_metadata.Name = "group_metadata"
        Me.group_metadata.Size = New System.Drawing.Size(352, 162)
        Me.group_metadata.TabIndex = 12
        Me.group_metadata.TabStop = False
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
        'textDetailedDesc
        '
        Me.textDetailedDesc.Location = New System.Drawing.Point(8, 152)
        Me.textDetailedDesc.MaxLength = 0
        Me.textDetailedDesc.Multiline = True
        Me.textDetailedDesc.Name = "textDetailedDesc"
        Me.textDetailedDesc.OnPanel = True
        Me.textDetailedDesc.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.textDetailedDesc.Size = New System.Drawing.Size(352, 112)
        Me.textDetailedDesc.TabIndex = 11
        '
        'labelDesc
        '
        Me.labelDesc.AutoSize = True
        Me.labelDesc.BackColor = System.Drawing.Color.Transparent
        Me.labelDesc.Location = New System.Drawing.Point(8, 136)
        Me.labelDesc.Name = "labelDesc"
        Me.labelDesc.Size = New System.Drawing.Size(116, 13)
        Me.labelDesc.TabIndex = 10
        Me.labelDesc.Text = "#Detailed Description#"
        '
        'textShortDesc
        '
        Me.textShortDesc.Location = New System.Drawing.Point(8, 112)
        Me.textShortDesc.Name = "textShortDesc"
        Me.textShortDesc.OnPanel = True
        Me.textShortDesc.Size = New System.Drawing.Size(352, 20)
        Me.textShortDesc.TabIndex = 9
        '
        'labelShortDesc
        '
        Me.labelShortDesc.AutoSize = True
        Me.labelShortDesc.BackColor = System.Drawing.Color.Transparent
        Me.labelShortDesc.Location = New System.Drawing.Point(8, 96)
        Me.labelShortDesc.Name = "labelShortDesc"
        Me.labelShortDesc.Size = New System.Drawing.Size(120, 13)
        Me.labelShortDesc.TabIndex = 8
        Me.labelShortDesc.Text = "#Summary Description#"
        '
        'textShopkeeperID
        '
        Me.textShopkeeperID.Location = New System.Drawing.Point(248, 64)
        Me.textShopkeeperID.Name = "textShopkeeperID"
        Me.textShopkeeperID.OnPanel = True
        Me.textShopkeeperID.Size = New System.Drawing.Size(112, 20)
        Me.textShopkeeperID.TabIndex = 7
        '
        'up_down_default_qauntity
        '
        Me.up_down_default_qauntity.Location = New System.Drawing.Point(128, 64)
        Me.up_down_default_qauntity.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.up_down_default_qauntity.Name = "up_down_default_qauntity"
        Me.up_down_default_qauntity.OnPanel = True
        Me.up_down_default_qauntity.Size = New System.Drawing.Size(106, 20)
        Me.up_down_default_qauntity.TabIndex = 6
        Me.up_down_default_qauntity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_default_qauntity.UseFrameWork = False
        '
        'up_down_price
        '
        Me.up_down_price.DecimalPlaces = 2
        Me.up_down_price.Location = New System.Drawing.Point(8, 64)
        Me.up_down_price.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.up_down_price.Name = "up_down_price"
        Me.up_down_price.OnPanel = True
        Me.up_down_price.Size = New System.Drawing.Size(106, 20)
        Me.up_down_price.TabIndex = 5
        Me.up_down_price.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_price.UseFrameWork = False
        '
        'label_shopkeeper_id
        '
        Me.label_shopkeeper_id.AutoSize = True
        Me.label_shopkeeper_id.BackColor = System.Drawing.Color.Transparent
        Me.label_shopkeeper_id.Location = New System.Drawing.Point(248, 48)
        Me.label_shopkeeper_id.Name = "label_shopkeeper_id"
        Me.label_shopkeeper_id.Size = New System.Drawing.Size(72, 13)
        Me.label_shopkeeper_id.TabIndex = 4
        Me.label_shopkeeper_id.Text = "#Product ID#"
        '
        'label_quantity
        '
        Me.label_quantity.AutoSize = True
        Me.label_quantity.BackColor = System.Drawing.Color.Transparent
        Me.label_quantity.Location = New System.Drawing.Point(128, 48)
        Me.label_quantity.Name = "label_quantity"
        Me.label_quantity.Size = New System.Drawing.Size(97, 13)
        Me.label_quantity.TabIndex = 3
        Me.label_quantity.Text = "#Default Quantity#"
        '
        'label_price
        '
        Me.label_price.AutoSize = True
        Me.label_price.BackColor = System.Drawing.Color.Transparent
        Me.label_price.Location = New System.Drawing.Point(8, 48)
        Me.label_price.Name = "label_price"
        Me.label_price.Size = New System.Drawing.Size(45, 13)
        Me.label_price.TabIndex = 2
        Me.label_price.Text = "#Price#"
        '
        'textName
        '
        Me.textName.Location = New System.Drawing.Point(8, 24)
        Me.textName.Name = "textName"
        Me.textName.OnPanel = True
        Me.textName.Size = New System.Drawing.Size(352, 20)
        Me.textName.TabIndex = 1
        '
        'labelName
        '
        Me.labelName.AutoSize = True
        Me.labelName.BackColor = System.Drawing.Color.Transparent
        Me.labelName.Location = New System.Drawing.Point(8, 8)
        Me.labelName.Name = "labelName"
        Me.labelName.Size = New System.Drawing.Size(78, 13)
        Me.labelName.TabIndex = 0
        Me.labelName.Text = "#Name Label#"
        '
        'RibbonPanel6
        '
        Me.RibbonPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel6.Controls.Add(Me.GroupAdditionalImages)
        Me.RibbonPanel6.Controls.Add(Me.PictureBox1)
        Me.RibbonPanel6.Controls.Add(Me.group_image_settings)
        Me.RibbonPanel6.Controls.Add(Me.buttonImageBrowse)
        Me.RibbonPanel6.Controls.Add(Me.buttonImageRemove)
        Me.RibbonPanel6.Controls.Add(Me.viewimage)
        Me.RibbonPanel6.Controls.Add(Me.labelnoimage)
        Me.RibbonPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel6.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel6.Name = "RibbonPanel6"
        Me.RibbonPanel6.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel6.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel6.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel6.Style.BackColorGradientAngle = 90
        Me.RibbonPanel6.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel6.Style.BorderBottomWidth = 1
        Me.RibbonPanel6.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel6.Style.BorderLeftWidth = 1
        Me.RibbonPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel6.Style.BorderRightWidth = 1
        Me.RibbonPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel6.Style.BorderTopWidth = 1
        Me.RibbonPanel6.Style.CornerDiameter = 4
        Me.RibbonPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel6.TabIndex = 6
        Me.RibbonPanel6.Visible = False
        '
        'GroupAdditionalImages
        '
        Me.GroupAdditionalImages.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupAdditionalImages.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupAdditionalImages.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupAdditionalImages.Controls.Add(Me.SF4_Button2)
        Me.GroupAdditionalImages.Controls.Add(Me.SF4_Button1)
        Me.GroupAdditionalImages.Controls.Add(Me.buttonImage3)
        Me.GroupAdditionalImages.Controls.Add(Me.buttonImage2)
        Me.GroupAdditionalImages.Controls.Add(Me.TextAltImage3)
        Me.GroupAdditionalImages.Controls.Add(Me.LabelAlternativeText3)
        Me.GroupAdditionalImages.Controls.Add(Me.TextImage3)
        Me.GroupAdditionalImages.Controls.Add(Me.LabelImage3)
        Me.GroupAdditionalImages.Controls.Add(Me.TextAltImage2)
        Me.GroupAdditionalImages.Controls.Add(Me.LabelAlternativeText2)
        Me.GroupAdditionalImages.Controls.Add(Me.TextImage2)
        Me.GroupAdditionalImages.Controls.Add(Me.LabelImage2)
        Me.GroupAdditionalImages.IsShadowEnabled = True
        Me.GroupAdditionalImages.Location = New System.Drawing.Point(8, 270)
        Me.GroupAdditionalImages.Name = "GroupAdditionalImages"
        Me.GroupAdditionalImages.Size = New System.Drawing.Size(464, 216)
        Me.GroupAdditionalImages.TabIndex = 7
        Me.GroupAdditionalImages.TabStop = False
        Me.GroupAdditionalImages.Text = "Additional Images"
        '
        'SF4_Button2
        '
        Me.SF4_Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.SF4_Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.SF4_Button2.Location = New System.Drawing.Point(364, 127)
        Me.SF4_Button2.Name = "SF4_Button2"
        Me.SF4_Button2.OnPanel = True
        Me.SF4_Button2.Size = New System.Drawing.Size(64, 24)
        Me.SF4_Button2.TabIndex = 21
        Me.SF4_Button2.text = "#remove#"
        Me.SF4_Button2.text = "#remove#"
        '
        'SF4_Button1
        '
        Me.SF4_Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.SF4_Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.SF4_Button1.Location = New System.Drawing.Point(364, 36)
        Me.SF4_Button1.Name = "SF4_Button1"
        Me.SF4_Button1.OnPanel = True
        Me.SF4_Button1.Size = New System.Drawing.Size(64, 24)
        Me.SF4_Button1.TabIndex = 20
        Me.SF4_Button1.text = "#remove#"
        Me.SF4_Button1.text = "#remove#"
        '
        'buttonImage3
        '
        Me.buttonImage3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonImage3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonImage3.Location = New System.Drawing.Point(294, 127)
        Me.buttonImage3.Name = "buttonImage3"
        Me.buttonImage3.OnPanel = True
        Me.buttonImage3.Size = New System.Drawing.Size(64, 24)
        Me.buttonImage3.TabIndex = 19
        Me.buttonImage3.text = "#browse#"
        Me.buttonImage3.text = "#browse#"
        '
        'buttonImage2
        '
        Me.buttonImage2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonImage2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonImage2.Location = New System.Drawing.Point(294, 36)
        Me.buttonImage2.Name = "buttonImage2"
        Me.buttonImage2.OnPanel = True
        Me.buttonImage2.Size = New System.Drawing.Size(64, 24)
        Me.buttonImage2.TabIndex = 18
        Me.buttonImage2.text = "#browse#"
        Me.buttonImage2.text = "#browse#"
        '
        'TextAltImage3
        '
        Me.TextAltImage3.Location = New System.Drawing.Point(8, 166)
        Me.TextAltImage3.Name = "TextAltImage3"
        Me.TextAltImage3.OnPanel = True
        Me.TextAltImage3.Size = New System.Drawing.Size(280, 20)
        Me.TextAltImage3.TabIndex = 17
        '
        'LabelAlternativeText3
        '
        Me.LabelAlternativeText3.AutoSize = True
        Me.LabelAlternativeText3.Location = New System.Drawing.Point(8, 150)
        Me.LabelAlternativeText3.Name = "LabelAlternativeText3"
        Me.LabelAlternativeText3.Size = New System.Drawing.Size(87, 13)
        Me.LabelAlternativeText3.TabIndex = 16
        Me.LabelAlternativeText3.Text = "#Alternate Text#"
        '
        'TextImage3
        '
        Me.TextImage3.Enabled = False
        Me.TextImage3.Location = New System.Drawing.Point(8, 127)
        Me.TextImage3.Name = "TextImage3"
        Me.TextImage3.OnPanel = True
        Me.TextImage3.Size = New System.Drawing.Size(280, 20)
        Me.TextImage3.TabIndex = 15
        '
        'LabelImage3
        '
        Me.LabelImage3.AutoSize = True
        Me.LabelImage3.Location = New System.Drawing.Point(8, 111)
        Me.LabelImage3.Name = "LabelImage3"
        Me.LabelImage3.Size = New System.Drawing.Size(45, 13)
        Me.LabelImage3.TabIndex = 14
        Me.LabelImage3.Text = "Image 3"
        '
        'TextAltImage2
        '
        Me.TextAltImage2.Location = New System.Drawing.Point(8, 75)
        Me.TextAltImage2.Name = "TextAltImage2"
        Me.TextAltImage2.OnPanel = True
        Me.TextAltImage2.Size = New System.Drawing.Size(280, 20)
        Me.TextAltImage2.TabIndex = 13
        '
        'LabelAlternativeText2
        '
        Me.LabelAlternativeText2.AutoSize = True
        Me.LabelAlternativeText2.Location = New System.Drawing.Point(8, 59)
        Me.LabelAlternativeText2.Name = "LabelAlternativeText2"
        Me.LabelAlternativeText2.Size = New System.Drawing.Size(87, 13)
        Me.LabelAlternativeText2.TabIndex = 12
        Me.LabelAlternativeText2.Text = "#Alternate Text#"
        '
        'TextImage2
        '
        Me.TextImage2.Enabled = False
        Me.TextImage2.Location = New System.Drawing.Point(8, 36)
        Me.TextImage2.Name = "TextImage2"
        Me.TextImage2.OnPanel = True
        Me.TextImage2.Size = New System.Drawing.Size(280, 20)
        Me.TextImage2.TabIndex = 11
        '
        'LabelImage2
        '
        Me.LabelImage2.AutoSize = True
        Me.LabelImage2.Location = New System.Drawing.Point(8, 20)
        Me.LabelImage2.Name = "LabelImage2"
        Me.LabelImage2.Size = New System.Drawing.Size(45, 13)
        Me.LabelImage2.TabIndex = 10
        Me.LabelImage2.Text = "Image 2"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.glass
        Me.PictureBox1.InitialImage = My.Resources.Resources.glass
        Me.PictureBox1.Location = New System.Drawing.Point(343, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'group_image_settings
        '
        Me.group_image_settings.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.group_image_settings.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_image_settings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_image_settings.Controls.Add(Me.text_image_alt)
        Me.group_image_settings.Controls.Add(Me.label_image_alt)
        Me.group_image_settings.Controls.Add(Me.groupBoxSeparator)
        Me.group_image_settings.Controls.Add(Me.up_down_ThumbHeight)
        Me.group_image_settings.Controls.Add(Me.up_down_ThumbWidth)
        Me.group_image_settings.Controls.Add(Me.radioThumbHeight)
        Me.group_image_settings.Controls.Add(Me.labelThumbHeight)
        Me.group_image_settings.Controls.Add(Me.radioThumbWidth)
        Me.group_image_settings.Controls.Add(Me.labelThumbWidth)
        Me.group_image_settings.Controls.Add(Me.labelThumbnail)
        Me.group_image_settings.IsShadowEnabled = True
        Me.group_image_settings.Location = New System.Drawing.Point(8, 2)
        Me.group_image_settings.Name = "group_image_settings"
        Me.group_image_settings.Size = New System.Drawing.Size(324, 196)
        Me.group_image_settings.TabIndex = 3
        Me.group_image_settings.TabStop = False
        Me.group_image_settings.Text = "#Image Settings#"
        '
        'text_image_alt
        '
        Me.text_image_alt.Location = New System.Drawing.Point(8, 144)
        Me.text_image_alt.Name = "text_image_alt"
        Me.text_image_alt.OnPanel = True
        Me.text_image_alt.Size = New System.Drawing.Size(280, 20)
        Me.text_image_alt.TabIndex = 9
        '
        'label_image_alt
        '
        Me.label_image_alt.AutoSize = True
        Me.label_image_alt.Location = New System.Drawing.Point(8, 128)
        Me.label_image_alt.Name = "label_image_alt"
        Me.label_image_alt.Size = New System.Drawing.Size(87, 13)
        Me.label_image_alt.TabIndex = 8
        Me.label_image_alt.Text = "#Alternate Text#"
        '
        'groupBoxSeparator
        '
        '
        '
        '
        Me.groupBoxSeparator.CanvasColor = System.Drawing.SystemColors.Control
        Me.groupBoxSeparator.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.groupBoxSeparator.IsShadowEnabled = True
        Me.groupBoxSeparator.Location = New System.Drawing.Point(16, 112)
        Me.groupBoxSeparator.Name = "groupBoxSeparator"
        Me.groupBoxSeparator.Size = New System.Drawing.Size(288, 8)
        Me.groupBoxSeparator.TabIndex = 7
        Me.groupBoxSeparator.TabStop = False
        '
        'up_down_ThumbHeight
        '
        Me.up_down_ThumbHeight.Location = New System.Drawing.Point(96, 81)
        Me.up_down_ThumbHeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.up_down_ThumbHeight.Name = "up_down_ThumbHeight"
        Me.up_down_ThumbHeight.OnPanel = True
        Me.up_down_ThumbHeight.Size = New System.Drawing.Size(64, 20)
        Me.up_down_ThumbHeight.TabIndex = 6
        Me.up_down_ThumbHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_ThumbHeight.UseFrameWork = False
        '
        'up_down_ThumbWidth
        '
        Me.up_down_ThumbWidth.Location = New System.Drawing.Point(96, 42)
        Me.up_down_ThumbWidth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.up_down_ThumbWidth.Name = "up_down_ThumbWidth"
        Me.up_down_ThumbWidth.OnPanel = True
        Me.up_down_ThumbWidth.Size = New System.Drawing.Size(64, 20)
        Me.up_down_ThumbWidth.TabIndex = 5
        Me.up_down_ThumbWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_ThumbWidth.UseFrameWork = False
        '
        'radioThumbHeight
        '
        Me.radioThumbHeight.AutoSize = True
        Me.radioThumbHeight.Location = New System.Drawing.Point(16, 88)
        Me.radioThumbHeight.Name = "radioThumbHeight"
        Me.radioThumbHeight.OnPanel = True
        Me.radioThumbHeight.Size = New System.Drawing.Size(14, 13)
        Me.radioThumbHeight.TabIndex = 4
        Me.radioThumbHeight.TabStop = True
        Me.radioThumbHeight.UseFrameWork = False
        Me.radioThumbHeight.UseVisualStyleBackColor = True
        '
        'labelThumbHeight
        '
        Me.labelThumbHeight.AutoSize = True
        Me.labelThumbHeight.Location = New System.Drawing.Point(8, 72)
        Me.labelThumbHeight.Name = "labelThumbHeight"
        Me.labelThumbHeight.Size = New System.Drawing.Size(52, 13)
        Me.labelThumbHeight.TabIndex = 3
        Me.labelThumbHeight.Text = "#Height#"
        '
        'radioThumbWidth
        '
        Me.radioThumbWidth.AutoSize = True
        Me.radioThumbWidth.Location = New System.Drawing.Point(16, 48)
        Me.radioThumbWidth.Name = "radioThumbWidth"
        Me.radioThumbWidth.OnPanel = True
        Me.radioThumbWidth.Size = New System.Drawing.Size(14, 13)
        Me.radioThumbWidth.TabIndex = 2
        Me.radioThumbWidth.TabStop = True
        Me.radioThumbWidth.UseFrameWork = False
        Me.radioThumbWidth.UseVisualStyleBackColor = True
        '
        'labelThumbWidth
        '
        Me.labelThumbWidth.AutoSize = True
        Me.labelThumbWidth.Location = New System.Drawing.Point(8, 32)
        Me.labelThumbWidth.Name = "labelThumbWidth"
        Me.labelThumbWidth.Size = New System.Drawing.Size(49, 13)
        Me.labelThumbWidth.TabIndex = 1
        Me.labelThumbWidth.Text = "#Width#"
        '
        'labelThumbnail
        '
        Me.labelThumbnail.AutoSize = True
        Me.labelThumbnail.Location = New System.Drawing.Point(8, 17)
        Me.labelThumbnail.Name = "labelThumbnail"
        Me.labelThumbnail.Size = New System.Drawing.Size(66, 13)
        Me.labelThumbnail.TabIndex = 0
        Me.labelThumbnail.Text = "#thumbnail#"
        '
        'buttonImageBrowse
        '
        Me.buttonImageBrowse.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonImageBrowse.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonImageBrowse.Location = New System.Drawing.Point(269, 204)
        Me.buttonImageBrowse.Name = "buttonImageBrowse"
        Me.buttonImageBrowse.OnPanel = True
        Me.buttonImageBrowse.Size = New System.Drawing.Size(64, 24)
        Me.buttonImageBrowse.TabIndex = 2
        Me.buttonImageBrowse.text = "#browse#"
        Me.buttonImageBrowse.text = "#browse#"
        '
        'buttonImageRemove
        '
        Me.buttonImageRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonImageRemove.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonImageRemove.Location = New System.Drawing.Point(205, 204)
        Me.buttonImageRemove.Name = "buttonImageRemove"
        Me.buttonImageRemove.OnPanel = True
        Me.buttonImageRemove.Size = New System.Drawing.Size(64, 24)
        Me.buttonImageRemove.TabIndex = 1
        Me.buttonImageRemove.text = "#remove#"
        Me.buttonImageRemove.text = "#remove#"
        '
        'viewimage
        '
        Me.viewimage.BackColor = System.Drawing.Color.Transparent
        Me.viewimage.Location = New System.Drawing.Point(343, 36)
        Me.viewimage.MinimumSize = New System.Drawing.Size(272, 234)
        Me.viewimage.Name = "viewimage"
        Me.viewimage.Size = New System.Drawing.Size(272, 234)
        Me.viewimage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.viewimage.TabIndex = 0
        Me.viewimage.TabStop = False
        '
        'labelnoimage
        '
        Me.labelnoimage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelnoimage.Location = New System.Drawing.Point(358, 82)
        Me.labelnoimage.Name = "labelnoimage"
        Me.labelnoimage.Size = New System.Drawing.Size(176, 103)
        Me.labelnoimage.TabIndex = 5
        Me.labelnoimage.Text = "#No Image Loaded#"
        Me.labelnoimage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RibbonPanel10
        '
        Me.RibbonPanel10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel10.Controls.Add(Me.label_rel_xml_6)
        Me.RibbonPanel10.Controls.Add(Me.combo_related_6)
        Me.RibbonPanel10.Controls.Add(Me.label_related_6)
        Me.RibbonPanel10.Controls.Add(Me.label_rel_xml_5)
        Me.RibbonPanel10.Controls.Add(Me.combo_related_5)
        Me.RibbonPanel10.Controls.Add(Me.label_related_5)
        Me.RibbonPanel10.Controls.Add(Me.label_rel_xml_4)
        Me.RibbonPanel10.Controls.Add(Me.combo_related_4)
        Me.RibbonPanel10.Controls.Add(Me.label_related_4)
        Me.RibbonPanel10.Controls.Add(Me.label_rel_xml_3)
        Me.RibbonPanel10.Controls.Add(Me.combo_related_3)
        Me.RibbonPanel10.Controls.Add(Me.label_related_3)
        Me.RibbonPanel10.Controls.Add(Me.label_rel_xml_2)
        Me.RibbonPanel10.Controls.Add(Me.combo_related_2)
        Me.RibbonPanel10.Controls.Add(Me.label_related_2)
        Me.RibbonPanel10.Controls.Add(Me.label_rel_xml_1)
        Me.RibbonPanel10.Controls.Add(Me.combo_related_1)
        Me.RibbonPanel10.Controls.Add(Me.label_related_1)
        Me.RibbonPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel10.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel10.Name = "RibbonPanel10"
        Me.RibbonPanel10.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel10.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel10.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel10.Style.BackColorGradientAngle = 90
        Me.RibbonPanel10.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel10.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel10.Style.BorderBottomWidth = 1
        Me.RibbonPanel10.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel10.Style.BorderLeftWidth = 1
        Me.RibbonPanel10.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel10.Style.BorderRightWidth = 1
        Me.RibbonPanel10.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel10.Style.BorderTopWidth = 1
        Me.RibbonPanel10.Style.CornerDiameter = 4
        Me.RibbonPanel10.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel10.TabIndex = 10
        Me.RibbonPanel10.Visible = False
        '
        'label_rel_xml_6
        '
        Me.label_rel_xml_6.BackColor = System.Drawing.Color.Transparent
        Me.label_rel_xml_6.Location = New System.Drawing.Point(297, 267)
        Me.label_rel_xml_6.Name = "label_rel_xml_6"
        Me.label_rel_xml_6.Size = New System.Drawing.Size(337, 23)
        Me.label_rel_xml_6.TabIndex = 17
        '
        'combo_related_6
        '
        Me.combo_related_6.DisplayMember = "Text"
        Me.combo_related_6.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_related_6.FormattingEnabled = True
        Me.combo_related_6.Location = New System.Drawing.Point(19, 268)
        Me.combo_related_6.Name = "combo_related_6"
        Me.combo_related_6.OnPanel = True
        Me.combo_related_6.Size = New System.Drawing.Size(271, 21)
        Me.combo_related_6.TabIndex = 16
        Me.combo_related_6.UseFrameWork = False
        '
        'label_related_6
        '
        Me.label_related_6.AutoSize = True
        Me.label_related_6.BackColor = System.Drawing.Color.Transparent
        Me.label_related_6.Location = New System.Drawing.Point(19, 251)
        Me.label_related_6.Name = "label_related_6"
        Me.label_related_6.Size = New System.Drawing.Size(93, 13)
        Me.label_related_6.TabIndex = 15
        Me.label_related_6.Text = "Related Product 6"
        '
        'label_rel_xml_5
        '
        Me.label_rel_xml_5.BackColor = System.Drawing.Color.Transparent
        Me.label_rel_xml_5.Location = New System.Drawing.Point(297, 217)
        Me.label_rel_xml_5.Name = "label_rel_xml_5"
        Me.label_rel_xml_5.Size = New System.Drawing.Size(337, 23)
        Me.label_rel_xml_5.TabIndex = 14
        '
        'combo_related_5
        '
        Me.combo_related_5.DisplayMember = "Text"
        Me.combo_related_5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_related_5.FormattingEnabled = True
        Me.combo_related_5.Location = New System.Drawing.Point(19, 218)
        Me.combo_related_5.Name = "combo_related_5"
        Me.combo_related_5.OnPanel = True
        Me.combo_related_5.Size = New System.Drawing.Size(271, 21)
        Me.combo_related_5.TabIndex = 13
        Me.combo_related_5.UseFrameWork = False
        '
        'label_related_5
        '
        Me.label_related_5.AutoSize = True
        Me.label_related_5.BackColor = System.Drawing.Color.Transparent
        Me.label_related_5.Location = New System.Drawing.Point(19, 201)
        Me.label_related_5.Name = "label_related_5"
        Me.label_related_5.Size = New System.Drawing.Size(93, 13)
        Me.label_related_5.TabIndex = 12
        Me.label_related_5.Text = "Related Product 5"
        '
        'label_rel_xml_4
        '
        Me.label_rel_xml_4.BackColor = System.Drawing.Color.Transparent
        Me.label_rel_xml_4.Location = New System.Drawing.Point(297, 171)
        Me.label_rel_xml_4.Name = "label_rel_xml_4"
        Me.label_rel_xml_4.Size = New System.Drawing.Size(337, 23)
        Me.label_rel_xml_4.TabIndex = 11
        '
        'combo_related_4
        '
        Me.combo_related_4.DisplayMember = "Text"
        Me.combo_related_4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_related_4.FormattingEnabled = True
        Me.combo_related_4.Location = New System.Drawing.Point(19, 172)
        Me.combo_related_4.Name = "combo_related_4"
        Me.combo_related_4.OnPanel = True
        Me.combo_related_4.Size = New System.Drawing.Size(271, 21)
        Me.combo_related_4.TabIndex = 10
        Me.combo_related_4.UseFrameWork = False
        '
        'label_related_4
        '
        Me.label_related_4.AutoSize = True
        Me.label_related_4.BackColor = System.Drawing.Color.Transparent
        Me.label_related_4.Location = New System.Drawing.Point(19, 155)
        Me.label_related_4.Name = "label_related_4"
        Me.label_related_4.Size = New System.Drawing.Size(93, 13)
        Me.label_related_4.TabIndex = 9
        Me.label_related_4.Text = "Related Product 4"
        '
        'label_rel_xml_3
        '
        Me.label_rel_xml_3.BackColor = System.Drawing.Color.Transparent
        Me.label_rel_xml_3.Location = New System.Drawing.Point(297, 128)
        Me.label_rel_xml_3.Name = "label_rel_xml_3"
        Me.label_rel_xml_3.Size = New System.Drawing.Size(337, 23)
        Me.label_rel_xml_3.TabIndex = 8
        '
        'combo_related_3
        '
        Me.combo_related_3.DisplayMember = "Text"
        Me.combo_related_3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_related_3.FormattingEnabled = True
        Me.combo_related_3.Location = New System.Drawing.Point(19, 129)
        Me.combo_related_3.Name = "combo_related_3"
        Me.combo_related_3.OnPanel = True
        Me.combo_related_3.Size = New System.Drawing.Size(271, 21)
        Me.combo_related_3.TabIndex = 7
        Me.combo_related_3.UseFrameWork = False
        '
        'label_related_3
        '
        Me.label_related_3.AutoSize = True
        Me.label_related_3.BackColor = System.Drawing.Color.Transparent
        Me.label_related_3.Location = New System.Drawing.Point(19, 112)
        Me.label_related_3.Name = "label_related_3"
        Me.label_related_3.Size = New System.Drawing.Size(93, 13)
        Me.label_related_3.TabIndex = 6
        Me.label_related_3.Text = "Related Product 3"
        '
        'label_rel_xml_2
        '
        Me.label_rel_xml_2.BackColor = System.Drawing.Color.Transparent
        Me.label_rel_xml_2.Location = New System.Drawing.Point(297, 82)
        Me.label_rel_xml_2.Name = "label_rel_xml_2"
        Me.label_rel_xml_2.Size = New System.Drawing.Size(337, 23)
        Me.label_rel_xml_2.TabIndex = 5
        '
        'combo_related_2
        '
        Me.combo_related_2.DisplayMember = "Text"
        Me.combo_related_2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_related_2.FormattingEnabled = True
        Me.combo_related_2.Location = New System.Drawing.Point(19, 83)
        Me.combo_related_2.Name = "combo_related_2"
        Me.combo_related_2.OnPanel = True
        Me.combo_related_2.Size = New System.Drawing.Size(271, 21)
        Me.combo_related_2.TabIndex = 4
        Me.combo_related_2.UseFrameWork = False
        '
        'label_related_2
        '
        Me.label_related_2.AutoSize = True
        Me.label_related_2.BackColor = System.Drawing.Color.Transparent
        Me.label_related_2.Location = New System.Drawing.Point(19, 66)
        Me.label_related_2.Name = "label_related_2"
        Me.label_related_2.Size = New System.Drawing.Size(93, 13)
        Me.label_related_2.TabIndex = 3
        Me.label_related_2.Text = "Related Product 2"
        '
        'label_rel_xml_1
        '
        Me.label_rel_xml_1.BackColor = System.Drawing.Color.Transparent
        Me.label_rel_xml_1.Location = New System.Drawing.Point(297, 32)
        Me.label_rel_xml_1.Name = "label_rel_xml_1"
        Me.label_rel_xml_1.Size = New System.Drawing.Size(337, 23)
        Me.label_rel_xml_1.TabIndex = 2
        '
        'combo_related_1
        '
        Me.combo_related_1.DisplayMember = "Text"
        Me.combo_related_1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_related_1.FormattingEnabled = True
        Me.combo_related_1.Location = New System.Drawing.Point(19, 33)
        Me.combo_related_1.Name = "combo_related_1"
        Me.combo_related_1.OnPanel = True
        Me.combo_related_1.Size = New System.Drawing.Size(271, 21)
        Me.combo_related_1.TabIndex = 1
        Me.combo_related_1.UseFrameWork = False
        '
        'label_related_1
        '
        Me.label_related_1.AutoSize = True
        Me.label_related_1.BackColor = System.Drawing.Color.Transparent
        Me.label_related_1.Location = New System.Drawing.Point(19, 16)
        Me.label_related_1.Name = "label_related_1"
        Me.label_related_1.Size = New System.Drawing.Size(93, 13)
        Me.label_related_1.TabIndex = 0
        Me.label_related_1.Text = "Related Product 1"
        '
        'RibbonPanel7
        '
        Me.RibbonPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel7.Controls.Add(Me.GroupAltIncFile)
        Me.RibbonPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel7.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel7.Name = "RibbonPanel7"
        Me.RibbonPanel7.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel7.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel7.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel7.Style.BackColorGradientAngle = 90
        Me.RibbonPanel7.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel7.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel7.Style.BorderBottomWidth = 1
        Me.RibbonPanel7.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel7.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel7.Style.BorderLeftWidth = 1
        Me.RibbonPanel7.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel7.Style.BorderRightWidth = 1
        Me.RibbonPanel7.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel7.Style.BorderTopWidth = 1
        Me.RibbonPanel7.Style.CornerDiameter = 4
        Me.RibbonPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel7.TabIndex = 7
        Me.RibbonPanel7.Visible = False
        '
        'GroupAltIncFile
        '
        Me.GroupAltIncFile.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupAltIncFile.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupAltIncFile.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupAltIncFile.Controls.Add(Me.textboxCATAltClass)
        Me.GroupAltIncFile.Controls.Add(Me.LabelAltCATClass)
        Me.GroupAltIncFile.Controls.Add(Me.textboxCATAltinc)
        Me.GroupAltIncFile.Controls.Add(Me.LabelAltCATINCFile)
        Me.GroupAltIncFile.Controls.Add(Me.textboxAltinc)
        Me.GroupAltIncFile.Controls.Add(Me.LabelAltINCFile)
        Me.GroupAltIncFile.IsShadowEnabled = True
        Me.GroupAltIncFile.Location = New System.Drawing.Point(8, 9)
        Me.GroupAltIncFile.Name = "GroupAltIncFile"
        Me.GroupAltIncFile.Size = New System.Drawing.Size(352, 197)
        Me.GroupAltIncFile.TabIndex = 2
        Me.GroupAltIncFile.TabStop = False
        Me.GroupAltIncFile.Text = "#INC File#"
        '
        'textboxCATAltClass
        '
        Me.textboxCATAltClass.Location = New System.Drawing.Point(7, 127)
        Me.textboxCATAltClass.Name = "textboxCATAltClass"
        Me.textboxCATAltClass.OnPanel = True
        Me.textboxCATAltClass.Size = New System.Drawing.Size(336, 20)
        Me.textboxCATAltClass.TabIndex = 5
        '
        'LabelAltCATClass
        '
        Me.LabelAltCATClass.AutoSize = True
        Me.LabelAltCATClass.Location = New System.Drawing.Point(8, 110)
        Me.LabelAltCATClass.Name = "LabelAltCATClass"
        Me.LabelAltCATClass.Size = New System.Drawing.Size(175, 13)
        Me.LabelAltCATClass.TabIndex = 4
        Me.LabelAltCATClass.Text = "#Alternative Category Class Name#"
        '
        'textboxCATAltinc
        '
        Me.textboxCATAltinc.Location = New System.Drawing.Point(7, 80)
        Me.textboxCATAltinc.Name = "textboxCATAltinc"
        Me.textboxCATAltinc.OnPanel = True
        Me.textboxCATAltinc.Size = New System.Drawing.Size(336, 20)
        Me.textboxCATAltinc.TabIndex = 3
        '
        'LabelAltCATINCFile
        '
        Me.LabelAltCATINCFile.AutoSize = True
        Me.LabelAltCATINCFile.Location = New System.Drawing.Point(8, 63)
        Me.LabelAltCATINCFile.Name = "LabelAltCATINCFile"
        Me.LabelAltCATINCFile.Size = New System.Drawing.Size(156, 13)
        Me.LabelAltCATINCFile.TabIndex = 2
        Me.LabelAltCATINCFile.Text = "#Alternative Category INC File#"
        '
        'textboxAltinc
        '
        Me.textboxAltinc.Location = New System.Drawing.Point(7, 37)
        Me.textboxAltinc.Name = "textboxAltinc"
        Me.textboxAltinc.OnPanel = True
        Me.textboxAltinc.Size = New System.Drawing.Size(336, 20)
        Me.textboxAltinc.TabIndex = 1
        '
        'LabelAltINCFile
        '
        Me.LabelAltINCFile.AutoSize = True
        Me.LabelAltINCFile.Location = New System.Drawing.Point(8, 20)
        Me.LabelAltINCFile.Name = "LabelAltINCFile"
        Me.LabelAltINCFile.Size = New System.Drawing.Size(117, 13)
        Me.LabelAltINCFile.TabIndex = 0
        Me.LabelAltINCFile.Text = "#Alternative INC FILE#"
        '
        'RibbonPanel9
        '
        Me.RibbonPanel9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel9.Controls.Add(Me.GroupUserFlag)
        Me.RibbonPanel9.Controls.Add(Me.GroupUserNumber)
        Me.RibbonPanel9.Controls.Add(Me.GroupUserStrings)
        Me.RibbonPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel9.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel9.Name = "RibbonPanel9"
        Me.RibbonPanel9.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel9.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel9.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel9.Style.BackColorGradientAngle = 90
        Me.RibbonPanel9.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel9.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel9.Style.BorderBottomWidth = 1
        Me.RibbonPanel9.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel9.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel9.Style.BorderLeftWidth = 1
        Me.RibbonPanel9.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel9.Style.BorderRightWidth = 1
        Me.RibbonPanel9.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel9.Style.BorderTopWidth = 1
        Me.RibbonPanel9.Style.CornerDiameter = 4
        Me.RibbonPanel9.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel9.TabIndex = 9
        Me.RibbonPanel9.Visible = False
        '
        'GroupUserFlag
        '
        Me.GroupUserFlag.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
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
        Me.GroupUserFlag.Location = New System.Drawing.Point(358, 284)
        Me.GroupUserFlag.Name = "GroupUserFlag"
        Me.GroupUserFlag.Size = New System.Drawing.Size(304, 187)
        Me.GroupUserFlag.TabIndex = 2
        Me.GroupUserFlag.TabStop = False
        Me.GroupUserFlag.Text = "User Flags"
        '
        'chkUserFlag10
        '
        Me.chkUserFlag10.AutoSize = True
        Me.chkUserFlag10.Location = New System.Drawing.Point(146, 107)
        Me.chkUserFlag10.Name = "chkUserFlag10"
        Me.chkUserFlag10.OnPanel = True
        Me.chkUserFlag10.Size = New System.Drawing.Size(86, 17)
        Me.chkUserFlag10.TabIndex = 9
        Me.chkUserFlag10.Text = "User Flag 10"
        Me.chkUserFlag10.UseFrameWork = False
        Me.chkUserFlag10.UseVisualStyleBackColor = True
        '
        'chkUserFlag9
        '
        Me.chkUserFlag9.AutoSize = True
        Me.chkUserFlag9.Location = New System.Drawing.Point(146, 85)
        Me.chkUserFlag9.Name = "chkUserFlag9"
        Me.chkUserFlag9.OnPanel = True
        Me.chkUserFlag9.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag9.TabIndex = 8
        Me.chkUserFlag9.Text = "User Flag 9"
        Me.chkUserFlag9.UseFrameWork = False
        Me.chkUserFlag9.UseVisualStyleBackColor = True
        '
        'chkUserFlag8
        '
        Me.chkUserFlag8.AutoSize = True
        Me.chkUserFlag8.Location = New System.Drawing.Point(146, 63)
        Me.chkUserFlag8.Name = "chkUserFlag8"
        Me.chkUserFlag8.OnPanel = True
        Me.chkUserFlag8.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag8.TabIndex = 7
        Me.chkUserFlag8.Text = "User Flag 8"
        Me.chkUserFlag8.UseFrameWork = False
        Me.chkUserFlag8.UseVisualStyleBackColor = True
        '
        'chkUserFlag7
        '
        Me.chkUserFlag7.AutoSize = True
        Me.chkUserFlag7.Location = New System.Drawing.Point(146, 41)
        Me.chkUserFlag7.Name = "chkUserFlag7"
        Me.chkUserFlag7.OnPanel = True
        Me.chkUserFlag7.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag7.TabIndex = 6
        Me.chkUserFlag7.Text = "User Flag 7"
        Me.chkUserFlag7.UseFrameWork = False
        Me.chkUserFlag7.UseVisualStyleBackColor = True
        '
        'chkUserFlag6
        '
        Me.chkUserFlag6.AutoSize = True
        Me.chkUserFlag6.Location = New System.Drawing.Point(146, 19)
        Me.chkUserFlag6.Name = "chkUserFlag6"
        Me.chkUserFlag6.OnPanel = True
        Me.chkUserFlag6.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag6.TabIndex = 5
        Me.chkUserFlag6.Text = "User Flag 6"
        Me.chkUserFlag6.UseFrameWork = False
        Me.chkUserFlag6.UseVisualStyleBackColor = True
        '
        'chkUserFlag5
        '
        Me.chkUserFlag5.AutoSize = True
        Me.chkUserFlag5.Location = New System.Drawing.Point(8, 107)
        Me.chkUserFlag5.Name = "chkUserFlag5"
        Me.chkUserFlag5.OnPanel = True
        Me.chkUserFlag5.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag5.TabIndex = 4
        Me.chkUserFlag5.Text = "User Flag 5"
        Me.chkUserFlag5.UseFrameWork = False
        Me.chkUserFlag5.UseVisualStyleBackColor = True
        '
        'chkUserFlag4
        '
        Me.chkUserFlag4.AutoSize = True
        Me.chkUserFlag4.Location = New System.Drawing.Point(8, 85)
        Me.chkUserFlag4.Name = "chkUserFlag4"
        Me.chkUserFlag4.OnPanel = True
        Me.chkUserFlag4.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag4.TabIndex = 3
        Me.chkUserFlag4.Text = "User Flag 4"
        Me.chkUserFlag4.UseFrameWork = False
        Me.chkUserFlag4.UseVisualStyleBackColor = True
        '
        'chkUserFlag3
        '
        Me.chkUserFlag3.AutoSize = True
        Me.chkUserFlag3.Location = New System.Drawing.Point(8, 63)
        Me.chkUserFlag3.Name = "chkUserFlag3"
        Me.chkUserFlag3.OnPanel = True
        Me.chkUserFlag3.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag3.TabIndex = 2
        Me.chkUserFlag3.Text = "User Flag 3"
        Me.chkUserFlag3.UseFrameWork = False
        Me.chkUserFlag3.UseVisualStyleBackColor = True
        '
        'chkUserFlag2
        '
        Me.chkUserFlag2.AutoSize = True
        Me.chkUserFlag2.Location = New System.Drawing.Point(8, 41)
        Me.chkUserFlag2.Name = "chkUserFlag2"
        Me.chkUserFlag2.OnPanel = True
        Me.chkUserFlag2.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag2.TabIndex = 1
        Me.chkUserFlag2.Text = "User Flag 2"
        Me.chkUserFlag2.UseFrameWork = False
        Me.chkUserFlag2.UseVisualStyleBackColor = True
        '
        'chkUserFlag1
        '
        Me.chkUserFlag1.AutoSize = True
        Me.chkUserFlag1.Location = New System.Drawing.Point(8, 19)
        Me.chkUserFlag1.Name = "chkUserFlag1"
        Me.chkUserFlag1.OnPanel = True
        Me.chkUserFlag1.Size = New System.Drawing.Size(80, 17)
        Me.chkUserFlag1.TabIndex = 0
        Me.chkUserFlag1.Text = "User Flag 1"
        Me.chkUserFlag1.UseFrameWork = False
        Me.chkUserFlag1.UseVisualStyleBackColor = True
        '
        'GroupUserNumber
        '
        Me.GroupUserNumber.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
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
        Me.GroupUserNumber.Location = New System.Drawing.Point(16, 285)
        Me.GroupUserNumber.Name = "GroupUserNumber"
        Me.GroupUserNumber.Size = New System.Drawing.Size(335, 187)
        Me.GroupUserNumber.TabIndex = 1
        Me.GroupUserNumber.TabStop = False
        Me.GroupUserNumber.Text = "User Numbers"
        '
        'UserNumer10
        '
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
        '
        'UserNumer9
        '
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
        '
        'UserNumer8
        '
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
        '
        'UserNumer7
        '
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
        '
        'UserNumer6
        '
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
        '
        'UserNumer5
        '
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
        '
        'UserNumer4
        '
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
        '
        'UserNumer3
        '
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
        '
        'UserNumer2
        '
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
        '
        'UserNumer1
        '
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
        '
        'SF4_Label6
        '
        Me.SF4_Label6.AutoSize = True
        Me.SF4_Label6.Location = New System.Drawing.Point(168, 108)
        Me.SF4_Label6.Name = "SF4_Label6"
        Me.SF4_Label6.Size = New System.Drawing.Size(22, 13)
        Me.SF4_Label6.TabIndex = 15
        Me.SF4_Label6.Text = "10."
        '
        'SF4_Label7
        '
        Me.SF4_Label7.AutoSize = True
        Me.SF4_Label7.Location = New System.Drawing.Point(168, 86)
        Me.SF4_Label7.Name = "SF4_Label7"
        Me.SF4_Label7.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label7.TabIndex = 14
        Me.SF4_Label7.Text = "9."
        '
        'SF4_Label8
        '
        Me.SF4_Label8.AutoSize = True
        Me.SF4_Label8.Location = New System.Drawing.Point(168, 64)
        Me.SF4_Label8.Name = "SF4_Label8"
        Me.SF4_Label8.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label8.TabIndex = 13
        Me.SF4_Label8.Text = "8."
        '
        'SF4_Label9
        '
        Me.SF4_Label9.AutoSize = True
        Me.SF4_Label9.Location = New System.Drawing.Point(168, 42)
        Me.SF4_Label9.Name = "SF4_Label9"
        Me.SF4_Label9.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label9.TabIndex = 12
        Me.SF4_Label9.Text = "7."
        '
        'SF4_Label10
        '
        Me.SF4_Label10.AutoSize = True
        Me.SF4_Label10.Location = New System.Drawing.Point(168, 20)
        Me.SF4_Label10.Name = "SF4_Label10"
        Me.SF4_Label10.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label10.TabIndex = 11
        Me.SF4_Label10.Text = "6."
        '
        'SF4_Label1
        '
        Me.SF4_Label1.AutoSize = True
        Me.SF4_Label1.Location = New System.Drawing.Point(7, 108)
        Me.SF4_Label1.Name = "SF4_Label1"
        Me.SF4_Label1.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label1.TabIndex = 10
        Me.SF4_Label1.Text = "5."
        '
        'SF4_Label2
        '
        Me.SF4_Label2.AutoSize = True
        Me.SF4_Label2.Location = New System.Drawing.Point(7, 86)
        Me.SF4_Label2.Name = "SF4_Label2"
        Me.SF4_Label2.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label2.TabIndex = 9
        Me.SF4_Label2.Text = "4."
        '
        'SF4_Label3
        '
        Me.SF4_Label3.AutoSize = True
        Me.SF4_Label3.Location = New System.Drawing.Point(7, 64)
        Me.SF4_Label3.Name = "SF4_Label3"
        Me.SF4_Label3.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label3.TabIndex = 8
        Me.SF4_Label3.Text = "3."
        '
        'SF4_Label4
        '
        Me.SF4_Label4.AutoSize = True
        Me.SF4_Label4.Location = New System.Drawing.Point(7, 42)
        Me.SF4_Label4.Name = "SF4_Label4"
        Me.SF4_Label4.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label4.TabIndex = 7
        Me.SF4_Label4.Text = "2."
        '
        'SF4_Label5
        '
        Me.SF4_Label5.AutoSize = True
        Me.SF4_Label5.Location = New System.Drawing.Point(7, 20)
        Me.SF4_Label5.Name = "SF4_Label5"
        Me.SF4_Label5.Size = New System.Drawing.Size(16, 13)
        Me.SF4_Label5.TabIndex = 6
        Me.SF4_Label5.Text = "1."
        '
        'GroupUserStrings
        '
        Me.GroupUserStrings.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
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
        Me.GroupUserStrings.Location = New System.Drawing.Point(16, 16)
        Me.GroupUserStrings.Name = "GroupUserStrings"
        Me.GroupUserStrings.Size = New System.Drawing.Size(646, 266)
        Me.GroupUserStrings.TabIndex = 0
        Me.GroupUserStrings.TabStop = False
        Me.GroupUserStrings.Text = "User Strings"
        '
        'TextBoxUserString10
        '
        Me.TextBoxUserString10.Location = New System.Drawing.Point(29, 215)
        Me.TextBoxUserString10.Name = "TextBoxUserString10"
        Me.TextBoxUserString10.OnPanel = True
        Me.TextBoxUserString10.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString10.TabIndex = 19
        '
        'TextBoxUserString9
        '
        Me.TextBoxUserString9.Location = New System.Drawing.Point(29, 193)
        Me.TextBoxUserString9.Name = "TextBoxUserString9"
        Me.TextBoxUserString9.OnPanel = True
        Me.TextBoxUserString9.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString9.TabIndex = 18
        '
        'TextBoxUserString8
        '
        Me.TextBoxUserString8.Location = New System.Drawing.Point(29, 171)
        Me.TextBoxUserString8.Name = "TextBoxUserString8"
        Me.TextBoxUserString8.OnPanel = True
        Me.TextBoxUserString8.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString8.TabIndex = 17
        '
        'TextBoxUserString7
        '
        Me.TextBoxUserString7.Location = New System.Drawing.Point(29, 149)
        Me.TextBoxUserString7.Name = "TextBoxUserString7"
        Me.TextBoxUserString7.OnPanel = True
        Me.TextBoxUserString7.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString7.TabIndex = 16
        '
        'TextBoxUserString6
        '
        Me.TextBoxUserString6.Location = New System.Drawing.Point(29, 127)
        Me.TextBoxUserString6.Name = "TextBoxUserString6"
        Me.TextBoxUserString6.OnPanel = True
        Me.TextBoxUserString6.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString6.TabIndex = 15
        '
        'TextBoxUserString5
        '
        Me.TextBoxUserString5.Location = New System.Drawing.Point(29, 105)
        Me.TextBoxUserString5.Name = "TextBoxUserString5"
        Me.TextBoxUserString5.OnPanel = True
        Me.TextBoxUserString5.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString5.TabIndex = 14
        '
        'TextBoxUserString4
        '
        Me.TextBoxUserString4.Location = New System.Drawing.Point(29, 83)
        Me.TextBoxUserString4.Name = "TextBoxUserString4"
        Me.TextBoxUserString4.OnPanel = True
        Me.TextBoxUserString4.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString4.TabIndex = 13
        '
        'TextBoxUserString3
        '
        Me.TextBoxUserString3.Location = New System.Drawing.Point(29, 61)
        Me.TextBoxUserString3.Name = "TextBoxUserString3"
        Me.TextBoxUserString3.OnPanel = True
        Me.TextBoxUserString3.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString3.TabIndex = 12
        '
        'TextBoxUserString2
        '
        Me.TextBoxUserString2.Location = New System.Drawing.Point(29, 39)
        Me.TextBoxUserString2.Name = "TextBoxUserString2"
        Me.TextBoxUserString2.OnPanel = True
        Me.TextBoxUserString2.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString2.TabIndex = 11
        '
        'LabelUserString10
        '
        Me.LabelUserString10.AutoSize = True
        Me.LabelUserString10.Location = New System.Drawing.Point(7, 218)
        Me.LabelUserString10.Name = "LabelUserString10"
        Me.LabelUserString10.Size = New System.Drawing.Size(22, 13)
        Me.LabelUserString10.TabIndex = 10
        Me.LabelUserString10.Text = "10."
        '
        'LabelUserString9
        '
        Me.LabelUserString9.AutoSize = True
        Me.LabelUserString9.Location = New System.Drawing.Point(7, 196)
        Me.LabelUserString9.Name = "LabelUserString9"
        Me.LabelUserString9.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString9.TabIndex = 9
        Me.LabelUserString9.Text = "9."
        '
        'LabelUserString8
        '
        Me.LabelUserString8.AutoSize = True
        Me.LabelUserString8.Location = New System.Drawing.Point(7, 174)
        Me.LabelUserString8.Name = "LabelUserString8"
        Me.LabelUserString8.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString8.TabIndex = 8
        Me.LabelUserString8.Text = "8."
        '
        'LabelUserString7
        '
        Me.LabelUserString7.AutoSize = True
        Me.LabelUserString7.Location = New System.Drawing.Point(7, 152)
        Me.LabelUserString7.Name = "LabelUserString7"
        Me.LabelUserString7.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString7.TabIndex = 7
        Me.LabelUserString7.Text = "7."
        '
        'LabelUserString6
        '
        Me.LabelUserString6.AutoSize = True
        Me.LabelUserString6.Location = New System.Drawing.Point(7, 130)
        Me.LabelUserString6.Name = "LabelUserString6"
        Me.LabelUserString6.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString6.TabIndex = 6
        Me.LabelUserString6.Text = "6."
        '
        'LabelUserString5
        '
        Me.LabelUserString5.AutoSize = True
        Me.LabelUserString5.Location = New System.Drawing.Point(7, 108)
        Me.LabelUserString5.Name = "LabelUserString5"
        Me.LabelUserString5.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString5.TabIndex = 5
        Me.LabelUserString5.Text = "5."
        '
        'LabelUserString4
        '
        Me.LabelUserString4.AutoSize = True
        Me.LabelUserString4.Location = New System.Drawing.Point(7, 86)
        Me.LabelUserString4.Name = "LabelUserString4"
        Me.LabelUserString4.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString4.TabIndex = 4
        Me.LabelUserString4.Text = "4."
        '
        'LabelUserString3
        '
        Me.LabelUserString3.AutoSize = True
        Me.LabelUserString3.Location = New System.Drawing.Point(7, 64)
        Me.LabelUserString3.Name = "LabelUserString3"
        Me.LabelUserString3.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString3.TabIndex = 3
        Me.LabelUserString3.Text = "3."
        '
        'LabelUserString2
        '
        Me.LabelUserString2.AutoSize = True
        Me.LabelUserString2.Location = New System.Drawing.Point(7, 42)
        Me.LabelUserString2.Name = "LabelUserString2"
        Me.LabelUserString2.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString2.TabIndex = 2
        Me.LabelUserString2.Text = "2."
        '
        'LabelUserString1
        '
        Me.LabelUserString1.AutoSize = True
        Me.LabelUserString1.Location = New System.Drawing.Point(7, 20)
        Me.LabelUserString1.Name = "LabelUserString1"
        Me.LabelUserString1.Size = New System.Drawing.Size(16, 13)
        Me.LabelUserString1.TabIndex = 1
        Me.LabelUserString1.Text = "1."
        '
        'TextBoxUserString1
        '
        Me.TextBoxUserString1.Location = New System.Drawing.Point(29, 17)
        Me.TextBoxUserString1.Name = "TextBoxUserString1"
        Me.TextBoxUserString1.OnPanel = True
        Me.TextBoxUserString1.Size = New System.Drawing.Size(611, 20)
        Me.TextBoxUserString1.TabIndex = 0
        '
        'RibbonPanel8
        '
        Me.RibbonPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel8.Controls.Add(Me.WebControl3)
        Me.RibbonPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel8.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel8.Name = "RibbonPanel8"
        Me.RibbonPanel8.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel8.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel8.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel8.Style.BackColorGradientAngle = 90
        Me.RibbonPanel8.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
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
        Me.RibbonPanel8.TabIndex = 8
        Me.RibbonPanel8.Visible = False
        '
        'WebControl3
        '
        Me.WebControl3.AutoSize = True
        Me.WebControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebControl3.Innerhtml = ""
        Me.WebControl3.Location = New System.Drawing.Point(3, 0)
        Me.WebControl3.Name = "WebControl3"
        Me.WebControl3.Size = New System.Drawing.Size(677, 468)
        Me.WebControl3.TabIndex = 0
        '
        'RibbonPanel3
        '
        Me.RibbonPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel3.Controls.Add(Me.WebControl2)
        Me.RibbonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel3.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel3.Name = "RibbonPanel3"
        Me.RibbonPanel3.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel3.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel3.Style.BackColorGradientAngle = 90
        Me.RibbonPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel3.Style.BorderBottomWidth = 1
        Me.RibbonPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel3.Style.BorderLeftWidth = 1
        Me.RibbonPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel3.Style.BorderRightWidth = 1
        Me.RibbonPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel3.Style.BorderTopWidth = 1
        Me.RibbonPanel3.Style.CornerDiameter = 4
        Me.RibbonPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel3.TabIndex = 3
        Me.RibbonPanel3.Visible = False
        '
        'WebControl2
        '
        Me.WebControl2.AutoSize = True
        Me.WebControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebControl2.Innerhtml = ""
        Me.WebControl2.Location = New System.Drawing.Point(3, 0)
        Me.WebControl2.Name = "WebControl2"
        Me.WebControl2.Size = New System.Drawing.Size(677, 468)
        Me.WebControl2.TabIndex = 0
        '
        'RibbonPanel2
        '
        Me.RibbonPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel2.Controls.Add(Me.WebControl1)
        Me.RibbonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel2.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel2.Name = "RibbonPanel2"
        Me.RibbonPanel2.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel2.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel2.Style.BackColorGradientAngle = 90
        Me.RibbonPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderBottomWidth = 1
        Me.RibbonPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderLeftWidth = 1
        Me.RibbonPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderRightWidth = 1
        Me.RibbonPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel2.Style.BorderTopWidth = 1
        Me.RibbonPanel2.Style.CornerDiameter = 4
        Me.RibbonPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel2.TabIndex = 2
        Me.RibbonPanel2.Visible = False
        '
        'WebControl1
        '
        Me.WebControl1.AutoSize = True
        Me.WebControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebControl1.Innerhtml = ""
        Me.WebControl1.Location = New System.Drawing.Point(3, 0)
        Me.WebControl1.Name = "WebControl1"
        Me.WebControl1.Size = New System.Drawing.Size(677, 468)
        Me.WebControl1.TabIndex = 0
        '
        'RibbonPanel5
        '
        Me.RibbonPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel5.Controls.Add(Me.list_categories_destination)
        Me.RibbonPanel5.Controls.Add(Me.label_selected_cats)
        Me.RibbonPanel5.Controls.Add(Me.buttonCategoryRemoveAll)
        Me.RibbonPanel5.Controls.Add(Me.buttonCategoryRemove)
        Me.RibbonPanel5.Controls.Add(Me.buttonCategoryAdd)
        Me.RibbonPanel5.Controls.Add(Me.list_categories_source)
        Me.RibbonPanel5.Controls.Add(Me.label_available_cats)
        Me.RibbonPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel5.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel5.Name = "RibbonPanel5"
        Me.RibbonPanel5.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel5.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel5.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel5.Style.BackColorGradientAngle = 90
        Me.RibbonPanel5.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel5.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel5.Style.BorderBottomWidth = 1
        Me.RibbonPanel5.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel5.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel5.Style.BorderLeftWidth = 1
        Me.RibbonPanel5.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel5.Style.BorderRightWidth = 1
        Me.RibbonPanel5.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel5.Style.BorderTopWidth = 1
        Me.RibbonPanel5.Style.CornerDiameter = 4
        Me.RibbonPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel5.TabIndex = 5
        Me.RibbonPanel5.Visible = False
        '
        'list_categories_destination
        '
        Me.list_categories_destination.AllowDrop = True
        Me.list_categories_destination.Border.Class = "ListViewBorder"
        Me.list_categories_destination.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnCategoryDestination})
        Me.list_categories_destination.FullRowSelect = True
        Me.list_categories_destination.Location = New System.Drawing.Point(360, 28)
        Me.list_categories_destination.Name = "list_categories_destination"
        Me.list_categories_destination.OnPanel = True
        Me.list_categories_destination.Size = New System.Drawing.Size(240, 332)
        Me.list_categories_destination.TabIndex = 6
        Me.list_categories_destination.UseCompatibleStateImageBehavior = False
        Me.list_categories_destination.UseFrameWork = False
        Me.list_categories_destination.View = System.Windows.Forms.View.Details
        '
        'columnCategoryDestination
        '
        Me.columnCategoryDestination.Text = "#Category Name#"
        Me.columnCategoryDestination.Width = 236
        '
        'label_selected_cats
        '
        Me.label_selected_cats.AutoSize = True
        Me.label_selected_cats.BackColor = System.Drawing.Color.Transparent
        Me.label_selected_cats.Location = New System.Drawing.Point(360, 14)
        Me.label_selected_cats.Name = "label_selected_cats"
        Me.label_selected_cats.Size = New System.Drawing.Size(116, 13)
        Me.label_selected_cats.TabIndex = 5
        Me.label_selected_cats.Text = "#Selected Categories#"
        '
        'buttonCategoryRemoveAll
        '
        Me.buttonCategoryRemoveAll.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonCategoryRemoveAll.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonCategoryRemoveAll.Location = New System.Drawing.Point(264, 128)
        Me.buttonCategoryRemoveAll.Name = "buttonCategoryRemoveAll"
        Me.buttonCategoryRemoveAll.OnPanel = True
        Me.buttonCategoryRemoveAll.Size = New System.Drawing.Size(80, 24)
        Me.buttonCategoryRemoveAll.TabIndex = 4
        Me.buttonCategoryRemoveAll.text = "#Remove All#"
        Me.buttonCategoryRemoveAll.text = "#Remove All#"
        '
        'buttonCategoryRemove
        '
        Me.buttonCategoryRemove.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonCategoryRemove.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonCategoryRemove.Location = New System.Drawing.Point(264, 104)
        Me.buttonCategoryRemove.Name = "buttonCategoryRemove"
        Me.buttonCategoryRemove.OnPanel = True
        Me.buttonCategoryRemove.Size = New System.Drawing.Size(80, 24)
        Me.buttonCategoryRemove.TabIndex = 3
        Me.buttonCategoryRemove.text = "#Remove#"
        Me.buttonCategoryRemove.text = "#Remove#"
        '
        'buttonCategoryAdd
        '
        Me.buttonCategoryAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonCategoryAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonCategoryAdd.Location = New System.Drawing.Point(264, 56)
        Me.buttonCategoryAdd.Name = "buttonCategoryAdd"
        Me.buttonCategoryAdd.OnPanel = True
        Me.buttonCategoryAdd.Size = New System.Drawing.Size(80, 24)
        Me.buttonCategoryAdd.TabIndex = 2
        Me.buttonCategoryAdd.text = "#Add#"
        Me.buttonCategoryAdd.text = "#Add#"
        '
        'list_categories_source
        '
        Me.list_categories_source.AllowDrop = True
        Me.list_categories_source.Border.Class = "ListViewBorder"
        Me.list_categories_source.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnCategorySource})
        Me.list_categories_source.FullRowSelect = True
        Me.list_categories_source.Location = New System.Drawing.Point(8, 28)
        Me.list_categories_source.Name = "list_categories_source"
        Me.list_categories_source.OnPanel = True
        Me.list_categories_source.Size = New System.Drawing.Size(240, 332)
        Me.list_categories_source.TabIndex = 1
        Me.list_categories_source.UseCompatibleStateImageBehavior = False
        Me.list_categories_source.UseFrameWork = False
        Me.list_categories_source.View = System.Windows.Forms.View.Details
        '
        'columnCategorySource
        '
        Me.columnCategorySource.Text = "#Category Name#"
        Me.columnCategorySource.Width = 236
        '
        'label_available_cats
        '
        Me.label_available_cats.AutoSize = True
        Me.label_available_cats.BackColor = System.Drawing.Color.Transparent
        Me.label_available_cats.Location = New System.Drawing.Point(8, 14)
        Me.label_available_cats.Name = "label_available_cats"
        Me.label_available_cats.Size = New System.Drawing.Size(117, 13)
        Me.label_available_cats.TabIndex = 0
        Me.label_available_cats.Text = "#Available Categories#"
        '
        'RibbonPanel4
        '
        Me.RibbonPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel4.Controls.Add(Me.OptionUp)
        Me.RibbonPanel4.Controls.Add(Me.OptionDown)
        Me.RibbonPanel4.Controls.Add(Me.buttonOptionItemDelete)
        Me.RibbonPanel4.Controls.Add(Me.buttonOptionItemEdit)
        Me.RibbonPanel4.Controls.Add(Me.buttonOptionItemAdd)
        Me.RibbonPanel4.Controls.Add(Me.list_option_items)
        Me.RibbonPanel4.Controls.Add(Me.check_exclude_option)
        Me.RibbonPanel4.Controls.Add(Me.text_option_name)
        Me.RibbonPanel4.Controls.Add(Me.label_option_name)
        Me.RibbonPanel4.Controls.Add(Me.combo_option_selection)
        Me.RibbonPanel4.Controls.Add(Me.label_option)
        Me.RibbonPanel4.Controls.Add(Me.group_option_data)
        Me.RibbonPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel4.Location = New System.Drawing.Point(0, 27)
        Me.RibbonPanel4.Name = "RibbonPanel4"
        Me.RibbonPanel4.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel4.Size = New System.Drawing.Size(683, 471)
        '
        '
        '
        Me.RibbonPanel4.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonPanel4.Style.BackColorGradientAngle = 90
        Me.RibbonPanel4.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel4.Style.BorderBottomWidth = 1
        Me.RibbonPanel4.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel4.Style.BorderLeftWidth = 1
        Me.RibbonPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel4.Style.BorderRightWidth = 1
        Me.RibbonPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonPanel4.Style.BorderTopWidth = 1
        Me.RibbonPanel4.Style.CornerDiameter = 4
        Me.RibbonPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonPanel4.TabIndex = 4
        Me.RibbonPanel4.Visible = False
        '
        'OptionUp
        '
        Me.OptionUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OptionUp.AllowDrop = True
        Me.OptionUp.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.OptionUp.DisabledImage = My.Resources.Resources.arrow_up_red
        Me.OptionUp.Image = My.Resources.Resources.up_arrow
        Me.OptionUp.Location = New System.Drawing.Point(606, 110)
        Me.OptionUp.Name = "OptionUp"
        Me.OptionUp.OnPanel = False
        Me.OptionUp.Size = New System.Drawing.Size(24, 27)
        Me.OptionUp.TabIndex = 12
        Me.OptionUp.text = ""
        '
        'OptionDown
        '
        Me.OptionDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OptionDown.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.OptionDown.DisabledImage = My.Resources.Resources.arrow_down_red
        Me.OptionDown.Image = My.Resources.Resources.down_arrow
        Me.OptionDown.Location = New System.Drawing.Point(606, 143)
        Me.OptionDown.Name = "OptionDown"
        Me.OptionDown.OnPanel = False
        Me.OptionDown.Size = New System.Drawing.Size(24, 27)
        Me.OptionDown.TabIndex = 13
        Me.OptionDown.text = ""
        '
        'buttonOptionItemDelete
        '
        Me.buttonOptionItemDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionItemDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonOptionItemDelete.Location = New System.Drawing.Point(506, 320)
        Me.buttonOptionItemDelete.Name = "buttonOptionItemDelete"
        Me.buttonOptionItemDelete.OnPanel = True
        Me.buttonOptionItemDelete.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionItemDelete.TabIndex = 9
        Me.buttonOptionItemDelete.text = "#Delete#"
        Me.buttonOptionItemDelete.text = "#Delete#"
        '
        'buttonOptionItemEdit
        '
        Me.buttonOptionItemEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionItemEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonOptionItemEdit.Location = New System.Drawing.Point(432, 320)
        Me.buttonOptionItemEdit.Name = "buttonOptionItemEdit"
        Me.buttonOptionItemEdit.OnPanel = True
        Me.buttonOptionItemEdit.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionItemEdit.TabIndex = 8
        Me.buttonOptionItemEdit.text = "#Edit#"
        Me.buttonOptionItemEdit.text = "#Edit#"
        '
        'buttonOptionItemAdd
        '
        Me.buttonOptionItemAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionItemAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.buttonOptionItemAdd.Location = New System.Drawing.Point(360, 320)
        Me.buttonOptionItemAdd.Name = "buttonOptionItemAdd"
        Me.buttonOptionItemAdd.OnPanel = True
        Me.buttonOptionItemAdd.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionItemAdd.TabIndex = 7
        Me.buttonOptionItemAdd.text = "#Add#"
        Me.buttonOptionItemAdd.text = "#Add#"
        '
        'list_option_items
        '
        Me.list_option_items.Border.Class = "ListViewBorder"
        Me.list_option_items.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.column_option_name, Me.column_option_value})
        Me.list_option_items.FullRowSelect = True
        Me.list_option_items.Location = New System.Drawing.Point(256, 88)
        Me.list_option_items.MultiSelect = False
        Me.list_option_items.Name = "list_option_items"
        Me.list_option_items.OnPanel = True
        Me.list_option_items.Size = New System.Drawing.Size(344, 224)
        Me.list_option_items.TabIndex = 6
        Me.list_option_items.UseCompatibleStateImageBehavior = False
        Me.list_option_items.UseFrameWork = False
        Me.list_option_items.View = System.Windows.Forms.View.Details
        '
        'column_option_name
        '
        Me.column_option_name.Text = "#Option Name2#"
        Me.column_option_name.Width = 245
        '
        'column_option_value
        '
        Me.column_option_value.Text = "#Adjust By#"
        Me.column_option_value.Width = 95
        '
        'check_exclude_option
        '
        Me.check_exclude_option.BackColor = System.Drawing.Color.Transparent
        Me.check_exclude_option.Location = New System.Drawing.Point(512, 64)
        Me.check_exclude_option.Name = "check_exclude_option"
        Me.check_exclude_option.OnPanel = True
        Me.check_exclude_option.Size = New System.Drawing.Size(78, 17)
        Me.check_exclude_option.TabIndex = 5
        Me.check_exclude_option.Text = "#Exclude#"
        Me.check_exclude_option.UseFrameWork = False
        Me.check_exclude_option.UseVisualStyleBackColor = False
        '
        'text_option_name
        '
        Me.text_option_name.Location = New System.Drawing.Point(256, 64)
        Me.text_option_name.Name = "text_option_name"
        Me.text_option_name.OnPanel = True
        Me.text_option_name.Size = New System.Drawing.Size(240, 20)
        Me.text_option_name.TabIndex = 4
        '
        'label_option_name
        '
        Me.label_option_name.AutoSize = True
        Me.label_option_name.BackColor = System.Drawing.Color.Transparent
        Me.label_option_name.Location = New System.Drawing.Point(256, 48)
        Me.label_option_name.Name = "label_option_name"
        Me.label_option_name.Size = New System.Drawing.Size(83, 13)
        Me.label_option_name.TabIndex = 3
        Me.label_option_name.Text = "#Option Name#"
        '
        'combo_option_selection
        '
        Me.combo_option_selection.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_option_selection.FormattingEnabled = True
        Me.combo_option_selection.Items.AddRange(New Object() {"None", "Set 1", "Set 2", "Custom"})
        Me.combo_option_selection.Location = New System.Drawing.Point(256, 24)
        Me.combo_option_selection.Name = "combo_option_selection"
        Me.combo_option_selection.OnPanel = True
        Me.combo_option_selection.Size = New System.Drawing.Size(160, 21)
        Me.combo_option_selection.TabIndex = 2
        Me.combo_option_selection.UseFrameWork = False
        '
        'label_option
        '
        Me.label_option.AutoSize = True
        Me.label_option.BackColor = System.Drawing.Color.Transparent
        Me.label_option.Location = New System.Drawing.Point(256, 8)
        Me.label_option.Name = "label_option"
        Me.label_option.Size = New System.Drawing.Size(99, 13)
        Me.label_option.TabIndex = 1
        Me.label_option.Text = "#Option Selection#"
        '
        'group_option_data
        '
        Me.group_option_data.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.group_option_data.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_option_data.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_option_data.Controls.Add(Me.label_option4)
        Me.group_option_data.Controls.Add(Me.label_option3)
        Me.group_option_data.Controls.Add(Me.label_option2)
        Me.group_option_data.Controls.Add(Me.label_option1)
        Me.group_option_data.Controls.Add(Me.label_option4_value)
        Me.group_option_data.Controls.Add(Me.label_option3_value)
        Me.group_option_data.Controls.Add(Me.label_option2_value)
        Me.group_option_data.Controls.Add(Me.label_option1_value)
        Me.group_option_data.IsShadowEnabled = True
        Me.group_option_data.Location = New System.Drawing.Point(8, 24)
        Me.group_option_data.Name = "group_option_data"
        Me.group_option_data.Size = New System.Drawing.Size(240, 137)
        Me.group_option_data.TabIndex = 0
        Me.group_option_data.TabStop = False
        Me.group_option_data.Text = "#Current Option Set Data#"
        '
        'label_option4
        '
        Me.label_option4.AutoSize = True
        Me.label_option4.Location = New System.Drawing.Point(6, 82)
        Me.label_option4.Name = "label_option4"
        Me.label_option4.OnPanel = False
        Me.label_option4.Size = New System.Drawing.Size(98, 17)
        Me.label_option4.TabIndex = 15
        Me.label_option4.Text = "#Option Set 4#"
        Me.label_option4.UseFrameWork = False
        Me.label_option4.UseVisualStyleBackColor = True
        '
        'label_option3
        '
        Me.label_option3.AutoSize = True
        Me.label_option3.Location = New System.Drawing.Point(6, 60)
        Me.label_option3.Name = "label_option3"
        Me.label_option3.OnPanel = False
        Me.label_option3.Size = New System.Drawing.Size(98, 17)
        Me.label_option3.TabIndex = 14
        Me.label_option3.Text = "#Option Set 3#"
        Me.label_option3.UseFrameWork = False
        Me.label_option3.UseVisualStyleBackColor = True
        '
        'label_option2
        '
        Me.label_option2.AutoSize = True
        Me.label_option2.Location = New System.Drawing.Point(6, 41)
        Me.label_option2.Name = "label_option2"
        Me.label_option2.OnPanel = False
        Me.label_option2.Size = New System.Drawing.Size(98, 17)
        Me.label_option2.TabIndex = 13
        Me.label_option2.Text = "#Option Set 2#"
        Me.label_option2.UseFrameWork = False
        Me.label_option2.UseVisualStyleBackColor = True
        '
        'label_option1
        '
        Me.label_option1.AutoSize = True
        Me.label_option1.Checked = True
        Me.label_option1.Location = New System.Drawing.Point(6, 21)
        Me.label_option1.Name = "label_option1"
        Me.label_option1.OnPanel = False
        Me.label_option1.Size = New System.Drawing.Size(98, 17)
        Me.label_option1.TabIndex = 12
        Me.label_option1.TabStop = True
        Me.label_option1.Text = "#Option Set 1#"
        Me.label_option1.UseFrameWork = False
        Me.label_option1.UseVisualStyleBackColor = True
        '
        'label_option4_value
        '
        Me.label_option4_value.Location = New System.Drawing.Point(110, 84)
        Me.label_option4_value.Name = "label_option4_value"
        Me.label_option4_value.Size = New System.Drawing.Size(124, 15)
        Me.label_option4_value.TabIndex = 11
        Me.label_option4_value.Text = " "
        '
        'label_option3_value
        '
        Me.label_option3_value.Location = New System.Drawing.Point(110, 62)
        Me.label_option3_value.Name = "label_option3_value"
        Me.label_option3_value.Size = New System.Drawing.Size(124, 15)
        Me.label_option3_value.TabIndex = 10
        Me.label_option3_value.Text = " "
        '
        'label_option2_value
        '
        Me.label_option2_value.Location = New System.Drawing.Point(110, 42)
        Me.label_option2_value.Name = "label_option2_value"
        Me.label_option2_value.Size = New System.Drawing.Size(124, 15)
        Me.label_option2_value.TabIndex = 9
        Me.label_option2_value.Text = " "
        '
        'label_option1_value
        '
        Me.label_option1_value.Location = New System.Drawing.Point(110, 24)
        Me.label_option1_value.Name = "label_option1_value"
        Me.label_option1_value.Size = New System.Drawing.Size(124, 14)
        Me.label_option1_value.TabIndex = 8
        Me.label_option1_value.Text = " "
        '
        'ProductMain
        '
        Me.ProductMain.Checked = True
        Me.ProductMain.ImagePaddingHorizontal = 8
        Me.ProductMain.Name = "ProductMain"
        Me.ProductMain.Panel = Me.RibbonPanel1
        Me.ProductMain.Text = "&Main"
        '
        'ProductOptions
        '
        Me.ProductOptions.ImagePaddingHorizontal = 8
        Me.ProductOptions.Name = "ProductOptions"
        Me.ProductOptions.Panel = Me.RibbonPanel4
        Me.ProductOptions.Text = "&Options"
        '
        'ProductCategories
        '
        Me.ProductCategories.ImagePaddingHorizontal = 8
        Me.ProductCategories.Name = "ProductCategories"
        Me.ProductCategories.Panel = Me.RibbonPanel5
        Me.ProductCategories.Text = "&Categories"
        '
        'ProductImage
        '
        Me.ProductImage.ImagePaddingHorizontal = 8
        Me.ProductImage.Name = "ProductImage"
        Me.ProductImage.Panel = Me.RibbonPanel6
        Me.ProductImage.Text = "&Image"
        '
        'ProductHotSpot1
        '
        Me.ProductHotSpot1.ImagePaddingHorizontal = 8
        Me.ProductHotSpot1.Name = "ProductHotSpot1"
        Me.ProductHotSpot1.Panel = Me.RibbonPanel2
        Me.ProductHotSpot1.Text = "HotSpot&1"
        '
        'ProductHotSpot2
        '
        Me.ProductHotSpot2.ImagePaddingHorizontal = 8
        Me.ProductHotSpot2.Name = "ProductHotSpot2"
        Me.ProductHotSpot2.Panel = Me.RibbonPanel3
        Me.ProductHotSpot2.Text = "HotSpot&2"
        '
        'ProductHotSpot3
        '
        Me.ProductHotSpot3.ImagePaddingHorizontal = 8
        Me.ProductHotSpot3.Name = "ProductHotSpot3"
        Me.ProductHotSpot3.Panel = Me.RibbonPanel8
        Me.ProductHotSpot3.Text = "HotSpot&3"
        '
        'ProductRelated
        '
        Me.ProductRelated.ImagePaddingHorizontal = 8
        Me.ProductRelated.Name = "ProductRelated"
        Me.ProductRelated.Panel = Me.RibbonPanel10
        Me.ProductRelated.Text = "&Related Products"
        '
        'RibbonUserKeys
        '
        Me.RibbonUserKeys.ImagePaddingHorizontal = 8
        Me.RibbonUserKeys.Name = "RibbonUserKeys"
        Me.RibbonUserKeys.Panel = Me.RibbonPanel9
        Me.RibbonUserKeys.Text = "&UserKeys"
        '
        'ProductPreview
        '
        Me.ProductPreview.ImagePaddingHorizontal = 8
        Me.ProductPreview.Name = "ProductPreview"
        Me.ProductPreview.Panel = Me.RibbonPanel7
        Me.ProductPreview.Text = "&Advanced"
        '
        'Bar4
        '
        Me.Bar4.CanUndock = False
        Me.Bar4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelStatus, Me.ButtonRePublish, Me.LabelItem3, Me.ItemContainer1, Me.ButtonItem2})
        Me.Bar4.Location = New System.Drawing.Point(0, 500)
        Me.Bar4.Name = "Bar4"
        Me.Bar4.Size = New System.Drawing.Size(683, 27)
        Me.Bar4.Stretch = True
        Me.Bar4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar4.TabIndex = 2
        Me.Bar4.TabStop = False
        Me.Bar4.Text = "Bar4"
        '
        'LabelStatus
        '
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.PaddingRight = 100
        Me.LabelStatus.Text = "View..."
        '
        'ButtonRePublish
        '
        Me.ButtonRePublish.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonRePublish.ImagePaddingHorizontal = 8
        Me.ButtonRePublish.Name = "ButtonRePublish"
        Me.ButtonRePublish.Text = "&Publish"
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        Me.LabelItem3.Stretch = True
        '
        'ItemContainer1
        '
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonSave})
        '
        'ButtonSave
        '
        Me.ButtonSave.Enabled = False
        Me.ButtonSave.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonSave.ImagePaddingHorizontal = 8
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Text = "&Save"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonItem2.ImagePaddingHorizontal = 8
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "&Close"
        '
        'ProductPanel
        '
        Me.Controls.Add(Me.RibbonControl2)
        Me.Controls.Add(Me.Bar4)
        Me.Name = "ProductPanel"
        Me.Size = New System.Drawing.Size(683, 527)
        Me.RibbonControl2.ResumeLayout(False)
        Me.RibbonControl2.PerformLayout()
        Me.RibbonPanel1.ResumeLayout(False)
        Me.RibbonPanel1.PerformLayout()
        Me.group_out_of_stock.ResumeLayout(False)
        Me.group_out_of_stock.PerformLayout()
        Me.group_shipping.ResumeLayout(False)
        Me.group_shipping.PerformLayout()
        CType(Me.up_down_shipping_fixedPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_tax.ResumeLayout(False)
        Me.group_tax.PerformLayout()
        Me.group_metadata.ResumeLayout(False)
        Me.group_metadata.PerformLayout()
        CType(Me.up_down_default_qauntity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.up_down_price, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonPanel6.ResumeLayout(False)
        Me.RibbonPanel6.PerformLayout()
        Me.GroupAdditionalImages.ResumeLayout(False)
        Me.GroupAdditionalImages.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_image_settings.ResumeLayout(False)
        Me.group_image_settings.PerformLayout()
        CType(Me.up_down_ThumbHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.up_down_ThumbWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.viewimage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonPanel10.ResumeLayout(False)
        Me.RibbonPanel10.PerformLayout()
        Me.RibbonPanel7.ResumeLayout(False)
        Me.GroupAltIncFile.ResumeLayout(False)
        Me.GroupAltIncFile.PerformLayout()
        Me.RibbonPanel9.ResumeLayout(False)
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
        Me.RibbonPanel8.ResumeLayout(False)
        Me.RibbonPanel8.PerformLayout()
        Me.RibbonPanel3.ResumeLayout(False)
        Me.RibbonPanel3.PerformLayout()
        Me.RibbonPanel2.ResumeLayout(False)
        Me.RibbonPanel2.PerformLayout()
        Me.RibbonPanel5.ResumeLayout(False)
        Me.RibbonPanel5.PerformLayout()
        Me.RibbonPanel4.ResumeLayout(False)
        Me.RibbonPanel4.PerformLayout()
        Me.group_option_data.ResumeLayout(False)
        Me.group_option_data.PerformLayout()
        CType(Me.Bar4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
