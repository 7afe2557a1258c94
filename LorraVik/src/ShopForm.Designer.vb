Partial Class ShopForm
    Inherits LorraVik.SF4BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShopForm))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.buttonAddProduct = New LorraVik.Controls.SF4_Button()
        Me.buttonAddCategory = New LorraVik.Controls.SF4_Button()
        Me.buttonAddInfo = New LorraVik.Controls.SF4_Button()
        Me.labelNumProdsValue = New LorraVik.Controls.SF4_Label()
        Me.labelNumProducts = New LorraVik.Controls.SF4_Label()
        Me.labelNumCategories = New LorraVik.Controls.SF4_Label()
        Me.labelShopTitle = New LorraVik.Controls.SF4_Label()
        Me.CatUp = New LorraVik.Controls.SF4_Button()
        Me.CatDown = New LorraVik.Controls.SF4_Button()
        Me.labelNumCatsValue = New LorraVik.Controls.SF4_Label()
        Me.PanelProduct = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelShipping = New DevComponents.DotNetBar.PanelDockContainer()
        Me.list_zones = New LorraVik.Controls.SF4_Listview()
        Me.column_zone = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.column_set_price = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.column_percent = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.column_cart = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.label_zone_description = New LorraVik.Controls.SF4_Label()
        Me.combo_shipping_tax = New LorraVik.Controls.SF4_ComboBox()
        Me.text_zone_title = New LorraVik.Controls.SF4_TextBox()
        Me.label_zone_title = New LorraVik.Controls.SF4_Label()
        Me.check_zone_tax_exempt = New LorraVik.Controls.SF4_CheckBox()
        Me.button_zone_add = New LorraVik.Controls.SF4_Button()
        Me.label_shipping_tax = New LorraVik.Controls.SF4_Label()
        Me.group_zone_costs = New LorraVik.Controls.SF4_GroupBox()
        Me.up_down_zone_max_thresh = New LorraVik.Controls.SF4_NumericUpDown()
        Me.label_zone_max_thresh = New LorraVik.Controls.SF4_Label()
        Me.up_down_zone_min_price = New LorraVik.Controls.SF4_NumericUpDown()
        Me.label_zone_min_price = New LorraVik.Controls.SF4_Label()
        Me.up_down_zone_max_price = New LorraVik.Controls.SF4_NumericUpDown()
        Me.label_zone_max_price = New LorraVik.Controls.SF4_Label()
        Me.check_zone_enable = New LorraVik.Controls.SF4_CheckBox()
        Me.button_zone_edit = New LorraVik.Controls.SF4_Button()
        Me.text_zone_description = New LorraVik.Controls.SF4_TextBox()
        Me.group_shipping = New LorraVik.Controls.SF4_GroupBox()
        Me.button_splice_Cartweight = New SF4_Button(Me.components)
        Me.radioCartbyweight = New LorraVik.Controls.SF4_RadioButton()
        Me.check_splic_basket = New LorraVik.Controls.SF4_CheckBox()
        Me.check_splic_item = New LorraVik.Controls.SF4_CheckBox()
        Me.button_splice_weight = New SF4_Button(Me.components)
        Me.button_splice_percentage = New SF4_Button(Me.components)
        Me.button_splice_cart = New SF4_Button(Me.components)
        Me.button_splice_price = New SF4_Button(Me.components)
        Me.radiobyweight = New LorraVik.Controls.SF4_RadioButton()
        Me.radioPercent = New LorraVik.Controls.SF4_RadioButton()
        Me.radioPerCart = New LorraVik.Controls.SF4_RadioButton()
        Me.radioPerItem = New LorraVik.Controls.SF4_RadioButton()
        Me.button_zone_delete = New LorraVik.Controls.SF4_Button()
        Me.PanelOptions = New DevComponents.DotNetBar.PanelDockContainer()
        Me.listOptions = New LorraVik.Controls.SF4_Listview()
        Me.buttonOptionItemDelete = New LorraVik.Controls.SF4_Button()
        Me.listOptionItems = New LorraVik.Controls.SF4_Listview()
        Me.columnOptionName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnOptionValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.buttonOptionDelete = New LorraVik.Controls.SF4_Button()
        Me.buttonOptionItemEdit = New LorraVik.Controls.SF4_Button()
        Me.buttonOptionEdit = New LorraVik.Controls.SF4_Button()
        Me.buttonOptionAdd = New LorraVik.Controls.SF4_Button()
        Me.buttonOptionItemAdd = New LorraVik.Controls.SF4_Button()
        Me.PanelLinks = New DevComponents.DotNetBar.PanelDockContainer()
        Me.label_links = New LorraVik.Controls.SF4_Label()
        Me.ButtonLinkExternal = New LorraVik.Controls.SF4_Button()
        Me.treeviewlinks = New PelradexLibrary.CustomTreeView()
        Me.MainImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.buttonLinkAdd = New LorraVik.Controls.SF4_Button()
        Me.LinkUp = New LorraVik.Controls.SF4_Button()
        Me.buttonLinkDelete = New LorraVik.Controls.SF4_Button()
        Me.list_chosen_links_main_form = New LorraVik.Controls.SF4_Listview()
        Me.columnLinkItemMainForm = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.columnLinksToMainForm = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.label_links_chosen = New LorraVik.Controls.SF4_Label()
        Me.LinkDown = New LorraVik.Controls.SF4_Button()
        Me.PanelOrderViewer = New DevComponents.DotNetBar.PanelDockContainer()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.ButtonRefresh = New LorraVik.Controls.SF4_Button()
        Me.txtShopIdPassword = New LorraVik.Controls.SF4_TextBox()
        Me.lblSFIDPASSWORD = New LorraVik.Controls.SF4_Label()
        Me.txtShopId = New LorraVik.Controls.SF4_TextBox()
        Me.lblShopId = New LorraVik.Controls.SF4_Label()
        Me.PaneCategory = New DevComponents.DotNetBar.PanelDockContainer()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TreeMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExcludeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FooterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewProductToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeNewCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameProductToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMetaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeExpandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeExpandAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelDockContainer1 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.timerPopulateShopItems = New System.Windows.Forms.Timer(Me.components)
        Me.Folderimagepath = New System.Windows.Forms.FolderBrowserDialog()
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.DockSite4 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite9 = New DevComponents.DotNetBar.DockSite()
        Me.Bar2 = New DevComponents.DotNetBar.Bar()
        Me.PanelMain = New DevComponents.DotNetBar.PanelDockContainer()
        Me.LabelExpired = New DevComponents.DotNetBar.LabelX()
        Me.label_name = New LorraVik.Controls.SF4_Label()
        Me.group_tax = New LorraVik.Controls.SF4_GroupBox()
        Me.button_tax_delete = New LorraVik.Controls.SF4_Button()
        Me.button_tax_edit = New LorraVik.Controls.SF4_Button()
        Me.button_tax_add = New LorraVik.Controls.SF4_Button()
        Me.Btn_SetDefaultTax = New LorraVik.Controls.SF4_Button()
        Me.list_tax = New LorraVik.Controls.SF4_Listview()
        Me.column_tax_name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.column_tax_value = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.labelWebAddress = New LorraVik.Controls.SF4_Label()
        Me.group_metadata = New LorraVik.Controls.SF4_GroupBox()
        Me.text_keywords = New LorraVik.Controls.SF4_TextBox()
        Me.label_keywords = New LorraVik.Controls.SF4_Label()
        Me.text_metadescription = New LorraVik.Controls.SF4_TextBox()
        Me.text_metatitle = New LorraVik.Controls.SF4_TextBox()
        Me.label_metatitle = New LorraVik.Controls.SF4_Label()
        Me.label_metadescription = New LorraVik.Controls.SF4_Label()
        Me.text_name = New LorraVik.Controls.SF4_TextBox()
        Me.combo_currency = New LorraVik.Controls.SF4_ComboBox()
        Me.textWebAddress = New LorraVik.Controls.SF4_TextBox()
        Me.GrpThumbDefault = New LorraVik.Controls.SF4_GroupBox()
        Me.Slider_Thumb = New DevComponents.DotNetBar.Controls.Slider()
        Me.chkForceThumb = New LorraVik.Controls.SF4_CheckBox()
        Me.up_down_thumbx = New LorraVik.Controls.SF4_NumericUpDown()
        Me.buttonimagepath = New LorraVik.Controls.SF4_Button()
        Me.txtdefaultimagepath = New LorraVik.Controls.SF4_TextBox()
        Me.lblDefaultImagePath = New LorraVik.Controls.SF4_Label()
        Me.up_down_thumby = New LorraVik.Controls.SF4_NumericUpDown()
        Me.RadioimageWidth = New LorraVik.Controls.SF4_RadioButton()
        Me.Radimageheight = New LorraVik.Controls.SF4_RadioButton()
        Me.label_currency = New LorraVik.Controls.SF4_Label()
        Me.PanelDockContainer14 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.SF4_Label3 = New LorraVik.Controls.SF4_Label()
        Me.textExtraMeta = New LorraVik.Controls.SF4_TextBox()
        Me.chkTaxRow = New LorraVik.Controls.SF4_CheckBox()
        Me.txtvoucher = New LorraVik.Controls.SF4_TextBox()
        Me.GroupBread = New LorraVik.Controls.SF4_GroupBox()
        Me.textHomePage = New LorraVik.Controls.SF4_TextBox()
        Me.LabelHomePageName = New LorraVik.Controls.SF4_Label()
        Me.textBreadSeperator = New LorraVik.Controls.SF4_TextBox()
        Me.LabelBreadSeperator = New LorraVik.Controls.SF4_Label()
        Me.chkUseBread = New LorraVik.Controls.SF4_CheckBox()
        Me.chkTaxExempt = New LorraVik.Controls.SF4_CheckBox()
        Me.chkJumptoCart = New LorraVik.Controls.SF4_CheckBox()
        Me.VoucherLabel = New LorraVik.Controls.SF4_Label()
        Me.labelEmptyCartPrompt = New LorraVik.Controls.SF4_Label()
        Me.textMinOrder = New LorraVik.Controls.SF4_TextBox()
        Me.chkReloadPage = New LorraVik.Controls.SF4_CheckBox()
        Me.ChkUseVoucher = New LorraVik.Controls.SF4_CheckBox()
        Me.LabelMinOrderPrompt = New LorraVik.Controls.SF4_Label()
        Me.textEmptyCart = New LorraVik.Controls.SF4_TextBox()
        Me.grpShopAlertColour = New LorraVik.Controls.SF4_GroupBox()
        Me.RibbonBarColour = New DevComponents.DotNetBar.RibbonBar()
        Me.ColorPickerDropDown1 = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.ColorPickerDropDown2 = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.labelextrahtml = New LorraVik.Controls.SF4_Label()
        Me.LabelMinOrderValue = New LorraVik.Controls.SF4_Label()
        Me.NumMinOrd = New LorraVik.Controls.SF4_NumericUpDown()
        Me.textExtraHtml = New LorraVik.Controls.SF4_TextBox()
        Me.ChkDisplayNotice = New LorraVik.Controls.SF4_CheckBox()
        Me.chkDisplayShipping = New LorraVik.Controls.SF4_CheckBox()
        Me.PanelDockContainer2 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelDockContainer8 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelDockContainer12 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.DockMain = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockShipping = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockOptions = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockLinks = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockAdvance = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockOrderViewer = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockProduct = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockCategory = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem()
        Me.Bar5 = New DevComponents.DotNetBar.Bar()
        Me.PanelTree = New DevComponents.DotNetBar.PanelDockContainer()
        Me.treeViewMain = New PelradexLibrary.CustomTreeView()
        Me.PanelDockContainer13 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelDockContainer9 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.ButtonPreview = New DevComponents.DotNetBar.ButtonX()
        Me.list_log = New LorraVik.Controls.SF4_Listview()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button_Generate = New DevComponents.DotNetBar.ButtonX()
        Me.PanelDockContainer10 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.GalleryContainerThemes = New DevComponents.DotNetBar.GalleryContainer()
        Me.PanelDockContainer11 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.labelRemotePath = New SF4_Label(Me.components)
        Me.ButtonUpload = New DevComponents.DotNetBar.ButtonX()
        Me.textboxFTPChangePath = New LorraVik.Controls.SF4_TextBox()
        Me.checkFTPPasv = New LorraVik.Controls.SF4_CheckBox()
        Me.up_down_ftpPort = New LorraVik.Controls.SF4_NumericUpDown()
        Me.SF4_Label2 = New SF4_Label(Me.components)
        Me.textboxFTPPwd = New LorraVik.Controls.SF4_TextBox()
        Me.SF4_Label1 = New SF4_Label(Me.components)
        Me.textBoxFTPUsername = New LorraVik.Controls.SF4_TextBox()
        Me.LblUserName = New SF4_Label(Me.components)
        Me.textBoxFTPHostname = New LorraVik.Controls.SF4_TextBox()
        Me.lblHostName = New SF4_Label(Me.components)
        Me.DockContainerItem2 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockTree = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockPublish2 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockTheme = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockFTP = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite8 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite6 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite7 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite()
        Me.PanelDockContainer3 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelDockContainer4 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelDockContainer5 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelDockContainer6 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelDockContainer7 = New DevComponents.DotNetBar.PanelDockContainer()
        Me.PanelEx1.SuspendLayout()
        Me.PanelShipping.SuspendLayout()
        Me.group_zone_costs.SuspendLayout()
        CType(Me.up_down_zone_max_thresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.up_down_zone_min_price, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.up_down_zone_max_price, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_shipping.SuspendLayout()
        Me.PanelOptions.SuspendLayout()
        Me.PanelLinks.SuspendLayout()
        Me.PanelOrderViewer.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.TreeMenu.SuspendLayout()
        Me.DockSite9.SuspendLayout()
        CType(Me.Bar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Bar2.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.group_tax.SuspendLayout()
        Me.group_metadata.SuspendLayout()
        Me.GrpThumbDefault.SuspendLayout()
        CType(Me.up_down_thumbx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.up_down_thumby, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDockContainer14.SuspendLayout()
        Me.GroupBread.SuspendLayout()
        Me.grpShopAlertColour.SuspendLayout()
        CType(Me.NumMinOrd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Bar5.SuspendLayout()
        Me.PanelTree.SuspendLayout()
        Me.PanelDockContainer9.SuspendLayout()
        Me.PanelDockContainer10.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDockContainer11.SuspendLayout()
        CType(Me.up_down_ftpPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.Size = New System.Drawing.Size(1057, 59)
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorScheme.ItemDesignTimeBorder = System.Drawing.Color.Black
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.buttonAddProduct)
        Me.PanelEx1.Controls.Add(Me.buttonAddCategory)
        Me.PanelEx1.Controls.Add(Me.buttonAddInfo)
        Me.PanelEx1.Controls.Add(Me.labelNumProdsValue)
        Me.PanelEx1.Controls.Add(Me.labelNumProducts)
        Me.PanelEx1.Controls.Add(Me.labelNumCategories)
        Me.PanelEx1.Controls.Add(Me.labelShopTitle)
        Me.PanelEx1.Controls.Add(Me.CatUp)
        Me.PanelEx1.Controls.Add(Me.CatDown)
        Me.PanelEx1.Controls.Add(Me.labelNumCatsValue)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(303, 114)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.CornerDiameter = 4
        Me.PanelEx1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 1
        '
        'buttonAddProduct
        '
        Me.buttonAddProduct.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonAddProduct.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonAddProduct.DisabledImage = Global.LorraVik.My.Resources.Resources.product_page
        Me.buttonAddProduct.Enabled = False
        Me.buttonAddProduct.Image = Global.LorraVik.My.Resources.Resources.product_page
        Me.buttonAddProduct.Location = New System.Drawing.Point(187, 56)
        Me.buttonAddProduct.Name = "buttonAddProduct"
        Me.buttonAddProduct.OnPanel = False
        Me.buttonAddProduct.Size = New System.Drawing.Size(72, 32)
        Me.buttonAddProduct.TabIndex = 9
        Me.buttonAddProduct.text = "New Product"
        Me.buttonAddProduct.text = "New Product"
        '
        'buttonAddCategory
        '
        Me.buttonAddCategory.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonAddCategory.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonAddCategory.DisabledImage = Global.LorraVik.My.Resources.Resources.category_icon
        Me.buttonAddCategory.Enabled = False
        Me.buttonAddCategory.Image = Global.LorraVik.My.Resources.Resources.category_icon
        Me.buttonAddCategory.Location = New System.Drawing.Point(97, 56)
        Me.buttonAddCategory.Name = "buttonAddCategory"
        Me.buttonAddCategory.OnPanel = False
        Me.buttonAddCategory.Size = New System.Drawing.Size(72, 32)
        Me.buttonAddCategory.TabIndex = 8
        Me.buttonAddCategory.text = "New Category"
        Me.buttonAddCategory.text = "New Category"
        '
        'buttonAddInfo
        '
        Me.buttonAddInfo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonAddInfo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonAddInfo.DisabledImage = Global.LorraVik.My.Resources.Resources.info_page
        Me.buttonAddInfo.Enabled = False
        Me.buttonAddInfo.Image = Global.LorraVik.My.Resources.Resources.info_page
        Me.buttonAddInfo.Location = New System.Drawing.Point(8, 56)
        Me.buttonAddInfo.Name = "buttonAddInfo"
        Me.buttonAddInfo.OnPanel = False
        Me.buttonAddInfo.Size = New System.Drawing.Size(72, 32)
        Me.buttonAddInfo.TabIndex = 7
        Me.buttonAddInfo.text = "New Info Page"
        Me.buttonAddInfo.text = "New Info Page"
        '
        'labelNumProdsValue
        '
        Me.labelNumProdsValue.Location = New System.Drawing.Point(152, 40)
        Me.labelNumProdsValue.Name = "labelNumProdsValue"
        Me.labelNumProdsValue.Size = New System.Drawing.Size(56, 16)
        Me.labelNumProdsValue.TabIndex = 6
        Me.labelNumProdsValue.Text = "0"
        '
        'labelNumProducts
        '
        Me.labelNumProducts.Location = New System.Drawing.Point(8, 40)
        Me.labelNumProducts.Name = "labelNumProducts"
        Me.labelNumProducts.Size = New System.Drawing.Size(133, 16)
        Me.labelNumProducts.TabIndex = 4
        Me.labelNumProducts.Text = "#Number of Products#"
        '
        'labelNumCategories
        '
        Me.labelNumCategories.Location = New System.Drawing.Point(8, 24)
        Me.labelNumCategories.Name = "labelNumCategories"
        Me.labelNumCategories.Size = New System.Drawing.Size(133, 16)
        Me.labelNumCategories.TabIndex = 3
        Me.labelNumCategories.Text = "#Number of Categories#"
        '
        'labelShopTitle
        '
        Me.labelShopTitle.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labelShopTitle.Location = New System.Drawing.Point(8, 8)
        Me.labelShopTitle.Name = "labelShopTitle"
        Me.labelShopTitle.Size = New System.Drawing.Size(120, 16)
        Me.labelShopTitle.TabIndex = 2
        Me.labelShopTitle.Text = "#Shop Items#"
        '
        'CatUp
        '
        Me.CatUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CatUp.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.CatUp.DisabledImage = Global.LorraVik.My.Resources.Resources.arrow_up_red
        Me.CatUp.Image = Global.LorraVik.My.Resources.Resources.up_arrow
        Me.CatUp.Location = New System.Drawing.Point(205, 10)
        Me.CatUp.Name = "CatUp"
        Me.CatUp.OnPanel = False
        Me.CatUp.Size = New System.Drawing.Size(24, 27)
        Me.CatUp.TabIndex = 0
        Me.CatUp.text = ""
        '
        'CatDown
        '
        Me.CatDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CatDown.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.CatDown.DisabledImage = Global.LorraVik.My.Resources.Resources.arrow_down_red
        Me.CatDown.Image = Global.LorraVik.My.Resources.Resources.down_arrow
        Me.CatDown.Location = New System.Drawing.Point(235, 10)
        Me.CatDown.Name = "CatDown"
        Me.CatDown.OnPanel = False
        Me.CatDown.Size = New System.Drawing.Size(24, 27)
        Me.CatDown.TabIndex = 1
        Me.CatDown.text = ""
        '
        'labelNumCatsValue
        '
        Me.labelNumCatsValue.Location = New System.Drawing.Point(152, 24)
        Me.labelNumCatsValue.Name = "labelNumCatsValue"
        Me.labelNumCatsValue.Size = New System.Drawing.Size(56, 16)
        Me.labelNumCatsValue.TabIndex = 5
        Me.labelNumCatsValue.Text = "0"
        '
        'PanelProduct
        '
        Me.PanelProduct.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelProduct.Location = New System.Drawing.Point(3, 3)
        Me.PanelProduct.Name = "PanelProduct"
        Me.PanelProduct.Size = New System.Drawing.Size(715, 361)
        Me.PanelProduct.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelProduct.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelProduct.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelProduct.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelProduct.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelProduct.Style.GradientAngle = 90
        Me.PanelProduct.TabIndex = 11
        '
        'PanelShipping
        '
        Me.PanelShipping.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelShipping.Controls.Add(Me.list_zones)
        Me.PanelShipping.Controls.Add(Me.label_zone_description)
        Me.PanelShipping.Controls.Add(Me.combo_shipping_tax)
        Me.PanelShipping.Controls.Add(Me.text_zone_title)
        Me.PanelShipping.Controls.Add(Me.label_zone_title)
        Me.PanelShipping.Controls.Add(Me.check_zone_tax_exempt)
        Me.PanelShipping.Controls.Add(Me.button_zone_add)
        Me.PanelShipping.Controls.Add(Me.label_shipping_tax)
        Me.PanelShipping.Controls.Add(Me.group_zone_costs)
        Me.PanelShipping.Controls.Add(Me.check_zone_enable)
        Me.PanelShipping.Controls.Add(Me.button_zone_edit)
        Me.PanelShipping.Controls.Add(Me.text_zone_description)
        Me.PanelShipping.Controls.Add(Me.group_shipping)
        Me.PanelShipping.Controls.Add(Me.button_zone_delete)
        Me.PanelShipping.Location = New System.Drawing.Point(3, 28)
        Me.PanelShipping.Name = "PanelShipping"
        Me.PanelShipping.Size = New System.Drawing.Size(739, 520)
        Me.PanelShipping.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelShipping.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelShipping.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelShipping.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelShipping.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelShipping.Style.CornerDiameter = 4
        Me.PanelShipping.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelShipping.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelShipping.Style.GradientAngle = 90
        Me.PanelShipping.TabIndex = 2
        '
        'list_zones
        '
        Me.list_zones.AllowDrop = True
        '
        '
        '
        Me.list_zones.Border.Class = "ListViewBorder"
        Me.list_zones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.column_zone, Me.column_set_price, Me.column_percent, Me.column_cart})
        Me.list_zones.FullRowSelect = True
        Me.list_zones.GridLines = True
        Me.list_zones.Location = New System.Drawing.Point(9, 14)
        Me.list_zones.MultiSelect = False
        Me.list_zones.Name = "list_zones"
        Me.list_zones.OnPanel = False
        Me.list_zones.Size = New System.Drawing.Size(288, 160)
        Me.list_zones.TabIndex = 2
        Me.list_zones.UseCompatibleStateImageBehavior = False
        Me.list_zones.UseFrameWork = False
        Me.list_zones.View = System.Windows.Forms.View.Details
        '
        'column_zone
        '
        Me.column_zone.Text = "#Available Zones#"
        Me.column_zone.Width = 98
        '
        'column_set_price
        '
        Me.column_set_price.Text = "#Per Item#"
        Me.column_set_price.Width = 58
        '
        'column_percent
        '
        Me.column_percent.Text = "#Percent#"
        Me.column_percent.Width = 62
        '
        'column_cart
        '
        Me.column_cart.Text = "#Per Cart#"
        Me.column_cart.Width = 68
        '
        'label_zone_description
        '
        Me.label_zone_description.AutoSize = True
        Me.label_zone_description.BackColor = System.Drawing.Color.Transparent
        Me.label_zone_description.Location = New System.Drawing.Point(10, 294)
        Me.label_zone_description.Name = "label_zone_description"
        Me.label_zone_description.Size = New System.Drawing.Size(76, 13)
        Me.label_zone_description.TabIndex = 18
        Me.label_zone_description.Text = "#Description#"
        '
        'combo_shipping_tax
        '
        Me.combo_shipping_tax.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_shipping_tax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.combo_shipping_tax.FormattingEnabled = True
        Me.combo_shipping_tax.Items.AddRange(New Object() {"$", "£", "€", "No currency symbol"})
        Me.combo_shipping_tax.Location = New System.Drawing.Point(11, 221)
        Me.combo_shipping_tax.Name = "combo_shipping_tax"
        Me.combo_shipping_tax.OnPanel = False
        Me.combo_shipping_tax.Size = New System.Drawing.Size(102, 22)
        Me.combo_shipping_tax.TabIndex = 22
        Me.combo_shipping_tax.UseFrameWork = False
        '
        'text_zone_title
        '
        Me.text_zone_title.Enabled = False
        Me.text_zone_title.Location = New System.Drawing.Point(11, 264)
        Me.text_zone_title.Name = "text_zone_title"
        Me.text_zone_title.OnPanel = False
        Me.text_zone_title.Size = New System.Drawing.Size(286, 21)
        Me.text_zone_title.TabIndex = 17
        Me.text_zone_title.UseFrameWork = False
        '
        'label_zone_title
        '
        Me.label_zone_title.AutoSize = True
        Me.label_zone_title.BackColor = System.Drawing.Color.Transparent
        Me.label_zone_title.Location = New System.Drawing.Point(10, 250)
        Me.label_zone_title.Name = "label_zone_title"
        Me.label_zone_title.Size = New System.Drawing.Size(43, 13)
        Me.label_zone_title.TabIndex = 16
        Me.label_zone_title.Text = "#Title#"
        '
        'check_zone_tax_exempt
        '
        Me.check_zone_tax_exempt.BackColor = System.Drawing.Color.Transparent
        Me.check_zone_tax_exempt.Location = New System.Drawing.Point(125, 225)
        Me.check_zone_tax_exempt.Name = "check_zone_tax_exempt"
        Me.check_zone_tax_exempt.OnPanel = False
        Me.check_zone_tax_exempt.Size = New System.Drawing.Size(151, 17)
        Me.check_zone_tax_exempt.TabIndex = 15
        Me.check_zone_tax_exempt.Text = "#Zone Exempt from Tax#"
        Me.check_zone_tax_exempt.UseFrameWork = False
        Me.check_zone_tax_exempt.UseVisualStyleBackColor = False
        '
        'button_zone_add
        '
        Me.button_zone_add.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_zone_add.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.button_zone_add.Location = New System.Drawing.Point(117, 174)
        Me.button_zone_add.Name = "button_zone_add"
        Me.button_zone_add.OnPanel = False
        Me.button_zone_add.Size = New System.Drawing.Size(60, 24)
        Me.button_zone_add.TabIndex = 11
        Me.button_zone_add.text = "#Add#"
        Me.button_zone_add.text = "#Add#"
        '
        'label_shipping_tax
        '
        Me.label_shipping_tax.AutoSize = True
        Me.label_shipping_tax.BackColor = System.Drawing.Color.Transparent
        Me.label_shipping_tax.Location = New System.Drawing.Point(10, 201)
        Me.label_shipping_tax.Name = "label_shipping_tax"
        Me.label_shipping_tax.Size = New System.Drawing.Size(84, 13)
        Me.label_shipping_tax.TabIndex = 9
        Me.label_shipping_tax.Text = "#Shipping Tax#"
        '
        'group_zone_costs
        '
        Me.group_zone_costs.BackColor = System.Drawing.Color.Transparent
        Me.group_zone_costs.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_zone_costs.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_zone_costs.Controls.Add(Me.up_down_zone_max_thresh)
        Me.group_zone_costs.Controls.Add(Me.label_zone_max_thresh)
        Me.group_zone_costs.Controls.Add(Me.up_down_zone_min_price)
        Me.group_zone_costs.Controls.Add(Me.label_zone_min_price)
        Me.group_zone_costs.Controls.Add(Me.up_down_zone_max_price)
        Me.group_zone_costs.Controls.Add(Me.label_zone_max_price)
        Me.group_zone_costs.IsShadowEnabled = True
        Me.group_zone_costs.Location = New System.Drawing.Point(304, 197)
        Me.group_zone_costs.Name = "group_zone_costs"
        Me.group_zone_costs.Size = New System.Drawing.Size(354, 87)
        Me.group_zone_costs.Style = Nothing
        Me.group_zone_costs.TabIndex = 21
        Me.group_zone_costs.TabStop = False
        Me.group_zone_costs.Text = "ZoneCosts"
        '
        'up_down_zone_max_thresh
        '
        Me.up_down_zone_max_thresh.DecimalPlaces = 2
        Me.up_down_zone_max_thresh.Location = New System.Drawing.Point(231, 34)
        Me.up_down_zone_max_thresh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.up_down_zone_max_thresh.Name = "up_down_zone_max_thresh"
        Me.up_down_zone_max_thresh.OnPanel = False
        Me.up_down_zone_max_thresh.Size = New System.Drawing.Size(108, 21)
        Me.up_down_zone_max_thresh.TabIndex = 22
        Me.up_down_zone_max_thresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_zone_max_thresh.UseFrameWork = False
        '
        'label_zone_max_thresh
        '
        Me.label_zone_max_thresh.AutoSize = True
        Me.label_zone_max_thresh.Location = New System.Drawing.Point(228, 16)
        Me.label_zone_max_thresh.Name = "label_zone_max_thresh"
        Me.label_zone_max_thresh.Size = New System.Drawing.Size(93, 13)
        Me.label_zone_max_thresh.TabIndex = 23
        Me.label_zone_max_thresh.Text = "#Max Threshold#"
        '
        'up_down_zone_min_price
        '
        Me.up_down_zone_min_price.DecimalPlaces = 2
        Me.up_down_zone_min_price.Location = New System.Drawing.Point(6, 34)
        Me.up_down_zone_min_price.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.up_down_zone_min_price.Name = "up_down_zone_min_price"
        Me.up_down_zone_min_price.OnPanel = False
        Me.up_down_zone_min_price.Size = New System.Drawing.Size(108, 21)
        Me.up_down_zone_min_price.TabIndex = 20
        Me.up_down_zone_min_price.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_zone_min_price.UseFrameWork = False
        '
        'label_zone_min_price
        '
        Me.label_zone_min_price.AutoSize = True
        Me.label_zone_min_price.Location = New System.Drawing.Point(3, 16)
        Me.label_zone_min_price.Name = "label_zone_min_price"
        Me.label_zone_min_price.Size = New System.Drawing.Size(65, 13)
        Me.label_zone_min_price.TabIndex = 21
        Me.label_zone_min_price.Text = "#Min Price#"
        '
        'up_down_zone_max_price
        '
        Me.up_down_zone_max_price.DecimalPlaces = 2
        Me.up_down_zone_max_price.Location = New System.Drawing.Point(118, 34)
        Me.up_down_zone_max_price.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.up_down_zone_max_price.Name = "up_down_zone_max_price"
        Me.up_down_zone_max_price.OnPanel = False
        Me.up_down_zone_max_price.Size = New System.Drawing.Size(108, 21)
        Me.up_down_zone_max_price.TabIndex = 17
        Me.up_down_zone_max_price.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_zone_max_price.UseFrameWork = False
        '
        'label_zone_max_price
        '
        Me.label_zone_max_price.AutoSize = True
        Me.label_zone_max_price.Location = New System.Drawing.Point(118, 16)
        Me.label_zone_max_price.Name = "label_zone_max_price"
        Me.label_zone_max_price.Size = New System.Drawing.Size(69, 13)
        Me.label_zone_max_price.TabIndex = 17
        Me.label_zone_max_price.Text = "#Max Price#"
        '
        'check_zone_enable
        '
        Me.check_zone_enable.BackColor = System.Drawing.Color.Transparent
        Me.check_zone_enable.Location = New System.Drawing.Point(11, 177)
        Me.check_zone_enable.Name = "check_zone_enable"
        Me.check_zone_enable.OnPanel = False
        Me.check_zone_enable.Size = New System.Drawing.Size(101, 17)
        Me.check_zone_enable.TabIndex = 14
        Me.check_zone_enable.Text = "#E&nable Zone#"
        Me.check_zone_enable.UseFrameWork = False
        Me.check_zone_enable.UseVisualStyleBackColor = False
        '
        'button_zone_edit
        '
        Me.button_zone_edit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_zone_edit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.button_zone_edit.Enabled = False
        Me.button_zone_edit.Location = New System.Drawing.Point(178, 174)
        Me.button_zone_edit.Name = "button_zone_edit"
        Me.button_zone_edit.OnPanel = False
        Me.button_zone_edit.Size = New System.Drawing.Size(60, 24)
        Me.button_zone_edit.TabIndex = 12
        Me.button_zone_edit.text = "#Edit#"
        Me.button_zone_edit.text = "#Edit#"
        '
        'text_zone_description
        '
        Me.text_zone_description.Location = New System.Drawing.Point(11, 311)
        Me.text_zone_description.Multiline = True
        Me.text_zone_description.Name = "text_zone_description"
        Me.text_zone_description.OnPanel = False
        Me.text_zone_description.Size = New System.Drawing.Size(286, 78)
        Me.text_zone_description.TabIndex = 19
        Me.text_zone_description.UseFrameWork = False
        '
        'group_shipping
        '
        Me.group_shipping.BackColor = System.Drawing.Color.Transparent
        Me.group_shipping.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_shipping.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_shipping.Controls.Add(Me.button_splice_Cartweight)
        Me.group_shipping.Controls.Add(Me.radioCartbyweight)
        Me.group_shipping.Controls.Add(Me.check_splic_basket)
        Me.group_shipping.Controls.Add(Me.check_splic_item)
        Me.group_shipping.Controls.Add(Me.button_splice_weight)
        Me.group_shipping.Controls.Add(Me.button_splice_percentage)
        Me.group_shipping.Controls.Add(Me.button_splice_cart)
        Me.group_shipping.Controls.Add(Me.button_splice_price)
        Me.group_shipping.Controls.Add(Me.radiobyweight)
        Me.group_shipping.Controls.Add(Me.radioPercent)
        Me.group_shipping.Controls.Add(Me.radioPerCart)
        Me.group_shipping.Controls.Add(Me.radioPerItem)
        Me.group_shipping.IsShadowEnabled = True
        Me.group_shipping.Location = New System.Drawing.Point(303, 5)
        Me.group_shipping.Name = "group_shipping"
        Me.group_shipping.Size = New System.Drawing.Size(353, 186)
        Me.group_shipping.Style = Nothing
        Me.group_shipping.TabIndex = 20
        Me.group_shipping.TabStop = False
        Me.group_shipping.Text = "groupBox1"
        '
        'button_splice_Cartweight
        '
        Me.button_splice_Cartweight.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_splice_Cartweight.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.button_splice_Cartweight.Location = New System.Drawing.Point(282, 115)
        Me.button_splice_Cartweight.Name = "button_splice_Cartweight"
        Me.button_splice_Cartweight.Size = New System.Drawing.Size(61, 19)
        Me.button_splice_Cartweight.TabIndex = 17
        Me.button_splice_Cartweight.Text = "Settings"
        '
        'radioCartbyweight
        '
        Me.radioCartbyweight.Location = New System.Drawing.Point(10, 114)
        Me.radioCartbyweight.Name = "radioCartbyweight"
        Me.radioCartbyweight.OnPanel = False
        Me.radioCartbyweight.Size = New System.Drawing.Size(177, 17)
        Me.radioCartbyweight.TabIndex = 16
        Me.radioCartbyweight.TabStop = True
        Me.radioCartbyweight.Text = "#Cart By Weight#"
        Me.radioCartbyweight.UseFrameWork = False
        Me.radioCartbyweight.UseVisualStyleBackColor = True
        '
        'check_splic_basket
        '
        Me.check_splic_basket.Enabled = False
        Me.check_splic_basket.Location = New System.Drawing.Point(153, 42)
        Me.check_splic_basket.Name = "check_splic_basket"
        Me.check_splic_basket.OnPanel = False
        Me.check_splic_basket.Size = New System.Drawing.Size(58, 17)
        Me.check_splic_basket.TabIndex = 15
        Me.check_splic_basket.Text = "Sliced?"
        Me.check_splic_basket.UseFrameWork = False
        Me.check_splic_basket.UseVisualStyleBackColor = True
        '
        'check_splic_item
        '
        Me.check_splic_item.Enabled = False
        Me.check_splic_item.Location = New System.Drawing.Point(153, 21)
        Me.check_splic_item.Name = "check_splic_item"
        Me.check_splic_item.OnPanel = False
        Me.check_splic_item.Size = New System.Drawing.Size(58, 17)
        Me.check_splic_item.TabIndex = 14
        Me.check_splic_item.Text = "Sliced?"
        Me.check_splic_item.UseFrameWork = False
        Me.check_splic_item.UseVisualStyleBackColor = True
        '
        'button_splice_weight
        '
        Me.button_splice_weight.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_splice_weight.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.button_splice_weight.Location = New System.Drawing.Point(282, 90)
        Me.button_splice_weight.Name = "button_splice_weight"
        Me.button_splice_weight.Size = New System.Drawing.Size(61, 19)
        Me.button_splice_weight.TabIndex = 13
        Me.button_splice_weight.Text = "Settings"
        '
        'button_splice_percentage
        '
        Me.button_splice_percentage.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_splice_percentage.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.button_splice_percentage.Location = New System.Drawing.Point(282, 67)
        Me.button_splice_percentage.Name = "button_splice_percentage"
        Me.button_splice_percentage.Size = New System.Drawing.Size(61, 19)
        Me.button_splice_percentage.TabIndex = 12
        Me.button_splice_percentage.Text = "Settings"
        '
        'button_splice_cart
        '
        Me.button_splice_cart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_splice_cart.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.button_splice_cart.Location = New System.Drawing.Point(282, 44)
        Me.button_splice_cart.Name = "button_splice_cart"
        Me.button_splice_cart.Size = New System.Drawing.Size(61, 19)
        Me.button_splice_cart.TabIndex = 11
        Me.button_splice_cart.Text = "Settings"
        '
        'button_splice_price
        '
        Me.button_splice_price.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_splice_price.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.button_splice_price.Location = New System.Drawing.Point(282, 20)
        Me.button_splice_price.Name = "button_splice_price"
        Me.button_splice_price.Size = New System.Drawing.Size(61, 19)
        Me.button_splice_price.TabIndex = 10
        Me.button_splice_price.Text = "Settings"
        '
        'radiobyweight
        '
        Me.radiobyweight.Location = New System.Drawing.Point(10, 91)
        Me.radiobyweight.Name = "radiobyweight"
        Me.radiobyweight.OnPanel = False
        Me.radiobyweight.Size = New System.Drawing.Size(177, 17)
        Me.radiobyweight.TabIndex = 9
        Me.radiobyweight.TabStop = True
        Me.radiobyweight.Text = "#Item By Weight#"
        Me.radiobyweight.UseFrameWork = False
        Me.radiobyweight.UseVisualStyleBackColor = True
        '
        'radioPercent
        '
        Me.radioPercent.Location = New System.Drawing.Point(10, 68)
        Me.radioPercent.Name = "radioPercent"
        Me.radioPercent.OnPanel = False
        Me.radioPercent.Size = New System.Drawing.Size(115, 17)
        Me.radioPercent.TabIndex = 6
        Me.radioPercent.TabStop = True
        Me.radioPercent.Text = "#By Percentage#"
        Me.radioPercent.UseFrameWork = False
        Me.radioPercent.UseVisualStyleBackColor = True
        '
        'radioPerCart
        '
        Me.radioPerCart.Location = New System.Drawing.Point(10, 45)
        Me.radioPerCart.Name = "radioPerCart"
        Me.radioPerCart.OnPanel = False
        Me.radioPerCart.Size = New System.Drawing.Size(115, 17)
        Me.radioPerCart.TabIndex = 3
        Me.radioPerCart.TabStop = True
        Me.radioPerCart.Text = "#Per Cart#"
        Me.radioPerCart.UseFrameWork = False
        Me.radioPerCart.UseVisualStyleBackColor = True
        '
        'radioPerItem
        '
        Me.radioPerItem.Location = New System.Drawing.Point(10, 22)
        Me.radioPerItem.Name = "radioPerItem"
        Me.radioPerItem.OnPanel = False
        Me.radioPerItem.Size = New System.Drawing.Size(115, 17)
        Me.radioPerItem.TabIndex = 2
        Me.radioPerItem.TabStop = True
        Me.radioPerItem.Text = "Per Item"
        Me.radioPerItem.UseFrameWork = False
        Me.radioPerItem.UseVisualStyleBackColor = True
        '
        'button_zone_delete
        '
        Me.button_zone_delete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_zone_delete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.button_zone_delete.Enabled = False
        Me.button_zone_delete.Location = New System.Drawing.Point(239, 174)
        Me.button_zone_delete.Name = "button_zone_delete"
        Me.button_zone_delete.OnPanel = False
        Me.button_zone_delete.Size = New System.Drawing.Size(60, 24)
        Me.button_zone_delete.TabIndex = 13
        Me.button_zone_delete.text = "#Delete#"
        Me.button_zone_delete.text = "#Delete#"
        '
        'PanelOptions
        '
        Me.PanelOptions.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelOptions.Controls.Add(Me.listOptions)
        Me.PanelOptions.Controls.Add(Me.buttonOptionItemDelete)
        Me.PanelOptions.Controls.Add(Me.listOptionItems)
        Me.PanelOptions.Controls.Add(Me.buttonOptionDelete)
        Me.PanelOptions.Controls.Add(Me.buttonOptionItemEdit)
        Me.PanelOptions.Controls.Add(Me.buttonOptionEdit)
        Me.PanelOptions.Controls.Add(Me.buttonOptionAdd)
        Me.PanelOptions.Controls.Add(Me.buttonOptionItemAdd)
        Me.PanelOptions.Location = New System.Drawing.Point(3, 28)
        Me.PanelOptions.Name = "PanelOptions"
        Me.PanelOptions.Size = New System.Drawing.Size(739, 520)
        Me.PanelOptions.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelOptions.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelOptions.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelOptions.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelOptions.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelOptions.Style.CornerDiameter = 4
        Me.PanelOptions.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelOptions.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelOptions.Style.GradientAngle = 90
        Me.PanelOptions.TabIndex = 3
        '
        'listOptions
        '
        Me.listOptions.Border.Class = "ListViewBorder"
        Me.listOptions.FullRowSelect = True
        Me.listOptions.GridLines = True
        Me.listOptions.Location = New System.Drawing.Point(9, 14)
        Me.listOptions.Name = "listOptions"
        Me.listOptions.OnPanel = False
        Me.listOptions.Size = New System.Drawing.Size(200, 296)
        Me.listOptions.TabIndex = 2
        Me.listOptions.UseCompatibleStateImageBehavior = False
        Me.listOptions.UseFrameWork = False
        '
        'buttonOptionItemDelete
        '
        Me.buttonOptionItemDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionItemDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonOptionItemDelete.Enabled = False
        Me.buttonOptionItemDelete.Location = New System.Drawing.Point(489, 316)
        Me.buttonOptionItemDelete.Name = "buttonOptionItemDelete"
        Me.buttonOptionItemDelete.OnPanel = False
        Me.buttonOptionItemDelete.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionItemDelete.TabIndex = 10
        Me.buttonOptionItemDelete.text = "#Delete#"
        Me.buttonOptionItemDelete.text = "#Delete#"
        '
        'listOptionItems
        '
        Me.listOptionItems.Border.Class = "ListViewBorder"
        Me.listOptionItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnOptionName, Me.columnOptionValue})
        Me.listOptionItems.FullRowSelect = True
        Me.listOptionItems.GridLines = True
        Me.listOptionItems.Location = New System.Drawing.Point(217, 14)
        Me.listOptionItems.MultiSelect = False
        Me.listOptionItems.Name = "listOptionItems"
        Me.listOptionItems.OnPanel = False
        Me.listOptionItems.Size = New System.Drawing.Size(344, 294)
        Me.listOptionItems.TabIndex = 1
        Me.listOptionItems.UseCompatibleStateImageBehavior = False
        Me.listOptionItems.UseFrameWork = False
        Me.listOptionItems.View = System.Windows.Forms.View.Details
        '
        'columnOptionName
        '
        Me.columnOptionName.Text = "#Name#"
        Me.columnOptionName.Width = 235
        '
        'columnOptionValue
        '
        Me.columnOptionValue.Text = "#AdjustBy#"
        Me.columnOptionValue.Width = 105
        '
        'buttonOptionDelete
        '
        Me.buttonOptionDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonOptionDelete.Enabled = False
        Me.buttonOptionDelete.Location = New System.Drawing.Point(140, 316)
        Me.buttonOptionDelete.Name = "buttonOptionDelete"
        Me.buttonOptionDelete.OnPanel = False
        Me.buttonOptionDelete.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionDelete.TabIndex = 7
        Me.buttonOptionDelete.text = "#Delete#"
        Me.buttonOptionDelete.text = "#Delete#"
        '
        'buttonOptionItemEdit
        '
        Me.buttonOptionItemEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionItemEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonOptionItemEdit.Enabled = False
        Me.buttonOptionItemEdit.Location = New System.Drawing.Point(425, 316)
        Me.buttonOptionItemEdit.Name = "buttonOptionItemEdit"
        Me.buttonOptionItemEdit.OnPanel = False
        Me.buttonOptionItemEdit.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionItemEdit.TabIndex = 9
        Me.buttonOptionItemEdit.text = "#Edit#"
        Me.buttonOptionItemEdit.text = "#Edit#"
        '
        'buttonOptionEdit
        '
        Me.buttonOptionEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonOptionEdit.Enabled = False
        Me.buttonOptionEdit.Location = New System.Drawing.Point(76, 316)
        Me.buttonOptionEdit.Name = "buttonOptionEdit"
        Me.buttonOptionEdit.OnPanel = False
        Me.buttonOptionEdit.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionEdit.TabIndex = 6
        Me.buttonOptionEdit.text = "#Edit#"
        Me.buttonOptionEdit.text = "#Edit#"
        '
        'buttonOptionAdd
        '
        Me.buttonOptionAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonOptionAdd.Location = New System.Drawing.Point(12, 316)
        Me.buttonOptionAdd.Name = "buttonOptionAdd"
        Me.buttonOptionAdd.OnPanel = False
        Me.buttonOptionAdd.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionAdd.TabIndex = 5
        Me.buttonOptionAdd.text = "#Add#"
        Me.buttonOptionAdd.text = "#Add#"
        '
        'buttonOptionItemAdd
        '
        Me.buttonOptionItemAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOptionItemAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonOptionItemAdd.Location = New System.Drawing.Point(361, 316)
        Me.buttonOptionItemAdd.Name = "buttonOptionItemAdd"
        Me.buttonOptionItemAdd.OnPanel = False
        Me.buttonOptionItemAdd.Size = New System.Drawing.Size(64, 24)
        Me.buttonOptionItemAdd.TabIndex = 8
        Me.buttonOptionItemAdd.text = "#Add#"
        Me.buttonOptionItemAdd.text = "#Add#"
        '
        'PanelLinks
        '
        Me.PanelLinks.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelLinks.Controls.Add(Me.label_links)
        Me.PanelLinks.Controls.Add(Me.ButtonLinkExternal)
        Me.PanelLinks.Controls.Add(Me.treeviewlinks)
        Me.PanelLinks.Controls.Add(Me.buttonLinkAdd)
        Me.PanelLinks.Controls.Add(Me.LinkUp)
        Me.PanelLinks.Controls.Add(Me.buttonLinkDelete)
        Me.PanelLinks.Controls.Add(Me.list_chosen_links_main_form)
        Me.PanelLinks.Controls.Add(Me.label_links_chosen)
        Me.PanelLinks.Controls.Add(Me.LinkDown)
        Me.PanelLinks.Location = New System.Drawing.Point(3, 28)
        Me.PanelLinks.Name = "PanelLinks"
        Me.PanelLinks.Size = New System.Drawing.Size(739, 520)
        Me.PanelLinks.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelLinks.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelLinks.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelLinks.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelLinks.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelLinks.Style.CornerDiameter = 4
        Me.PanelLinks.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelLinks.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelLinks.Style.GradientAngle = 90
        Me.PanelLinks.TabIndex = 4
        '
        'label_links
        '
        Me.label_links.AutoSize = True
        Me.label_links.BackColor = System.Drawing.Color.Transparent
        Me.label_links.Location = New System.Drawing.Point(9, 15)
        Me.label_links.Name = "label_links"
        Me.label_links.Size = New System.Drawing.Size(75, 13)
        Me.label_links.TabIndex = 2
        Me.label_links.Text = "#Menu Links#"
        '
        'ButtonLinkExternal
        '
        Me.ButtonLinkExternal.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonLinkExternal.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonLinkExternal.Location = New System.Drawing.Point(496, 212)
        Me.ButtonLinkExternal.Name = "ButtonLinkExternal"
        Me.ButtonLinkExternal.OnPanel = False
        Me.ButtonLinkExternal.Size = New System.Drawing.Size(64, 24)
        Me.ButtonLinkExternal.TabIndex = 9
        Me.ButtonLinkExternal.text = "#Link#"
        Me.ButtonLinkExternal.text = "#Link#"
        '
        'treeviewlinks
        '
        Me.treeviewlinks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.treeviewlinks.FullRowSelect = True
        Me.treeviewlinks.HideSelection = False
        Me.treeviewlinks.ImageIndex = 0
        Me.treeviewlinks.ImageList = Me.MainImageList
        Me.treeviewlinks.Location = New System.Drawing.Point(9, 31)
        Me.treeviewlinks.Name = "treeviewlinks"
        Me.treeviewlinks.SelectedImageIndex = 0
        Me.treeviewlinks.Size = New System.Drawing.Size(288, 641)
        Me.treeviewlinks.TabIndex = 0
        '
        'MainImageList
        '
        Me.MainImageList.ImageStream = CType(resources.GetObject("MainImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.MainImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.MainImageList.Images.SetKeyName(0, "shop-items.png")
        Me.MainImageList.Images.SetKeyName(1, "shop-items.png")
        Me.MainImageList.Images.SetKeyName(2, "category-icon.png")
        Me.MainImageList.Images.SetKeyName(3, "category-icon.png")
        Me.MainImageList.Images.SetKeyName(4, "product-page.png")
        Me.MainImageList.Images.SetKeyName(5, "product-page.png")
        Me.MainImageList.Images.SetKeyName(6, "createshop.png")
        Me.MainImageList.Images.SetKeyName(7, "info-page.png")
        Me.MainImageList.Images.SetKeyName(8, "info-page.png")
        Me.MainImageList.Images.SetKeyName(9, "info-pages.png")
        Me.MainImageList.Images.SetKeyName(10, "info-pages.png")
        Me.MainImageList.Images.SetKeyName(11, "shop-name.png")
        Me.MainImageList.Images.SetKeyName(12, "info-page.png")
        Me.MainImageList.Images.SetKeyName(13, "info-page.png")
        Me.MainImageList.Images.SetKeyName(14, "nav-page-main.png")
        Me.MainImageList.Images.SetKeyName(15, "nav-pages.png")
        Me.MainImageList.Images.SetKeyName(16, "opt-size.png")
        Me.MainImageList.Images.SetKeyName(17, "opt-colour.png")
        Me.MainImageList.Images.SetKeyName(18, "opt-any.png")
        Me.MainImageList.Images.SetKeyName(19, "product-exclude.png")
        Me.MainImageList.Images.SetKeyName(20, "blue-triangle-exclude.png")
        Me.MainImageList.Images.SetKeyName(21, "category-exclude.png")
        Me.MainImageList.Images.SetKeyName(22, "category-exclude.png")
        '
        'buttonLinkAdd
        '
        Me.buttonLinkAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonLinkAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonLinkAdd.Location = New System.Drawing.Point(305, 212)
        Me.buttonLinkAdd.Name = "buttonLinkAdd"
        Me.buttonLinkAdd.OnPanel = False
        Me.buttonLinkAdd.Size = New System.Drawing.Size(64, 24)
        Me.buttonLinkAdd.TabIndex = 5
        Me.buttonLinkAdd.text = "#Add#"
        Me.buttonLinkAdd.text = "#Add#"
        '
        'LinkUp
        '
        Me.LinkUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.LinkUp.AllowDrop = True
        Me.LinkUp.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.LinkUp.DisabledImage = Global.LorraVik.My.Resources.Resources.arrow_up_red
        Me.LinkUp.Image = Global.LorraVik.My.Resources.Resources.up_arrow
        Me.LinkUp.Location = New System.Drawing.Point(567, 50)
        Me.LinkUp.Name = "LinkUp"
        Me.LinkUp.OnPanel = False
        Me.LinkUp.Size = New System.Drawing.Size(24, 27)
        Me.LinkUp.TabIndex = 7
        Me.LinkUp.text = ""
        '
        'buttonLinkDelete
        '
        Me.buttonLinkDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonLinkDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonLinkDelete.Enabled = False
        Me.buttonLinkDelete.Location = New System.Drawing.Point(369, 212)
        Me.buttonLinkDelete.Name = "buttonLinkDelete"
        Me.buttonLinkDelete.OnPanel = False
        Me.buttonLinkDelete.Size = New System.Drawing.Size(64, 24)
        Me.buttonLinkDelete.TabIndex = 6
        Me.buttonLinkDelete.text = "#Delete#"
        Me.buttonLinkDelete.text = "#Delete#"
        '
        'list_chosen_links_main_form
        '
        Me.list_chosen_links_main_form.AllowDrop = True
        '
        '
        '
        Me.list_chosen_links_main_form.Border.Class = "ListViewBorder"
        Me.list_chosen_links_main_form.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnLinkItemMainForm, Me.columnLinksToMainForm})
        Me.list_chosen_links_main_form.FullRowSelect = True
        Me.list_chosen_links_main_form.GridLines = True
        Me.list_chosen_links_main_form.LabelEdit = True
        Me.list_chosen_links_main_form.Location = New System.Drawing.Point(306, 31)
        Me.list_chosen_links_main_form.MultiSelect = False
        Me.list_chosen_links_main_form.Name = "list_chosen_links_main_form"
        Me.list_chosen_links_main_form.OnPanel = False
        Me.list_chosen_links_main_form.Size = New System.Drawing.Size(254, 176)
        Me.list_chosen_links_main_form.TabIndex = 1
        Me.list_chosen_links_main_form.UseCompatibleStateImageBehavior = False
        Me.list_chosen_links_main_form.UseFrameWork = False
        Me.list_chosen_links_main_form.View = System.Windows.Forms.View.Details
        '
        'columnLinkItemMainForm
        '
        Me.columnLinkItemMainForm.Text = "#Link Item#"
        Me.columnLinkItemMainForm.Width = 135
        '
        'columnLinksToMainForm
        '
        Me.columnLinksToMainForm.Text = "#Links To#"
        Me.columnLinksToMainForm.Width = 119
        '
        'label_links_chosen
        '
        Me.label_links_chosen.AutoSize = True
        Me.label_links_chosen.BackColor = System.Drawing.Color.Transparent
        Me.label_links_chosen.Location = New System.Drawing.Point(305, 15)
        Me.label_links_chosen.Name = "label_links_chosen"
        Me.label_links_chosen.Size = New System.Drawing.Size(196, 13)
        Me.label_links_chosen.TabIndex = 3
        Me.label_links_chosen.Text = "#Chosen Links (Maximum of 10 items)#"
        '
        'LinkDown
        '
        Me.LinkDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.LinkDown.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.LinkDown.DisabledImage = Global.LorraVik.My.Resources.Resources.arrow_down_red
        Me.LinkDown.Image = Global.LorraVik.My.Resources.Resources.down_arrow
        Me.LinkDown.Location = New System.Drawing.Point(567, 83)
        Me.LinkDown.Name = "LinkDown"
        Me.LinkDown.OnPanel = False
        Me.LinkDown.Size = New System.Drawing.Size(24, 27)
        Me.LinkDown.TabIndex = 8
        Me.LinkDown.text = ""
        '
        'PanelOrderViewer
        '
        Me.PanelOrderViewer.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelOrderViewer.Controls.Add(Me.WebBrowser1)
        Me.PanelOrderViewer.Controls.Add(Me.PanelEx2)
        Me.PanelOrderViewer.Location = New System.Drawing.Point(3, 28)
        Me.PanelOrderViewer.Name = "PanelOrderViewer"
        Me.PanelOrderViewer.Size = New System.Drawing.Size(739, 520)
        Me.PanelOrderViewer.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelOrderViewer.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelOrderViewer.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelOrderViewer.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelOrderViewer.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelOrderViewer.Style.CornerDiameter = 4
        Me.PanelOrderViewer.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelOrderViewer.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelOrderViewer.Style.GradientAngle = 90
        Me.PanelOrderViewer.TabIndex = 5
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 37)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(739, 483)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("https://orders3.store.example", System.UriKind.Absolute)
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx2.Controls.Add(Me.ButtonRefresh)
        Me.PanelEx2.Controls.Add(Me.txtShopIdPassword)
        Me.PanelEx2.Controls.Add(Me.lblSFIDPASSWORD)
        Me.PanelEx2.Controls.Add(Me.txtShopId)
        Me.PanelEx2.Controls.Add(Me.lblShopId)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(739, 37)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.CornerDiameter = 4
        Me.PanelEx2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 1
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRefresh.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonRefresh.Location = New System.Drawing.Point(8, 8)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.OnPanel = False
        Me.ButtonRefresh.Size = New System.Drawing.Size(43, 23)
        Me.ButtonRefresh.TabIndex = 4
        Me.ButtonRefresh.text = "&Refresh"
        Me.ButtonRefresh.text = "&Refresh"
        '
        'txtShopIdPassword
        '
        Me.txtShopIdPassword.Location = New System.Drawing.Point(439, 8)
        Me.txtShopIdPassword.Name = "txtShopIdPassword"
        Me.txtShopIdPassword.OnPanel = False
        Me.txtShopIdPassword.Size = New System.Drawing.Size(205, 21)
        Me.txtShopIdPassword.TabIndex = 3
        '
        'lblSFIDPASSWORD
        '
        Me.lblSFIDPASSWORD.AutoSize = True
        Me.lblSFIDPASSWORD.Location = New System.Drawing.Point(380, 10)
        Me.lblSFIDPASSWORD.Name = "lblSFIDPASSWORD"
        Me.lblSFIDPASSWORD.Size = New System.Drawing.Size(53, 13)
        Me.lblSFIDPASSWORD.TabIndex = 2
        Me.lblSFIDPASSWORD.Text = "Password"
        '
        'txtShopId
        '
        Me.txtShopId.Location = New System.Drawing.Point(147, 7)
        Me.txtShopId.Name = "txtShopId"
        Me.txtShopId.OnPanel = False
        Me.txtShopId.Size = New System.Drawing.Size(177, 21)
        Me.txtShopId.TabIndex = 1
        '
        'lblShopId
        '
        Me.lblShopId.AutoSize = True
        Me.lblShopId.Location = New System.Drawing.Point(54, 11)
        Me.lblShopId.Name = "lblShopId"
        Me.lblShopId.Size = New System.Drawing.Size(87, 13)
        Me.lblShopId.TabIndex = 0
        Me.lblShopId.Text = "#PelraDex ID#"
        '
        'PaneCategory
        '
        Me.PaneCategory.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PaneCategory.Location = New System.Drawing.Point(3, 3)
        Me.PaneCategory.Name = "PaneCategory"
        Me.PaneCategory.Size = New System.Drawing.Size(715, 361)
        Me.PaneCategory.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PaneCategory.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PaneCategory.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PaneCategory.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PaneCategory.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PaneCategory.Style.GradientAngle = 90
        Me.PaneCategory.TabIndex = 9
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewCategoryToolStripMenuItem, Me.NewInfoToolStripMenuItem, Me.HeaderToolStripMenuItem, Me.FooterToolStripMenuItem, Me.ExpandToolStripMenuItem, Me.ExpandAllToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'TreeMenu
        '
        Me.TreeMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewProductToolStripMenuItem, Me.TreeNewCategoryToolStripMenuItem, Me.RenameCategoryToolStripMenuItem, Me.RenameProductToolStripMenuItem, Me.RenameInfoToolStripMenuItem, Me.EditMetaToolStripMenuItem, Me.AddLinkToolStripMenuItem, Me.DeleteLinksToolStripMenuItem, Me.TreeExpandToolStripMenuItem, Me.TreeExpandAllToolStripMenuItem, Me.ExcludeToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.TreeMenu.Name = "TreeMenu"
        Me.TreeMenu.Size = New System.Drawing.Size(112, 48)
        '
        'ExcludeToolStripMenuItem
        '
        Me.ExcludeToolStripMenuItem.Image = Global.LorraVik.My.Resources.Resources.blue_triangle_exclude
        Me.ExcludeToolStripMenuItem.Name = "ExcludeToolStripMenuItem"
        Me.ExcludeToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.ExcludeToolStripMenuItem.Text = "Exclude"
        Me.ExcludeToolStripMenuItem.Visible = False
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = Global.LorraVik.My.Resources.Resources.category_icon
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'NewCategoryToolStripMenuItem
        '
        Me.NewCategoryToolStripMenuItem.Name = "NewCategoryToolStripMenuItem"
        Me.NewCategoryToolStripMenuItem.Text = "#Create Category#"
        '
        'NewInfoToolStripMenuItem
        '
        Me.NewInfoToolStripMenuItem.Name = "NewInfoToolStripMenuItem"
        Me.NewInfoToolStripMenuItem.Text = "#Create Info Page#"
        '
        'HeaderToolStripMenuItem
        '
        Me.HeaderToolStripMenuItem.Name = "HeaderToolStripMenuItem"
        Me.HeaderToolStripMenuItem.Text = "#Edit Header#"
        '
        'FooterToolStripMenuItem
        '
        Me.FooterToolStripMenuItem.Name = "FooterToolStripMenuItem"
        Me.FooterToolStripMenuItem.Text = "#Edit Footer#"
        '
        'ExpandToolStripMenuItem
        '
        Me.ExpandToolStripMenuItem.Name = "ExpandToolStripMenuItem"
        Me.ExpandToolStripMenuItem.Text = "#Expand/Collapse#"
        '
        'ExpandAllToolStripMenuItem
        '
        Me.ExpandAllToolStripMenuItem.Name = "ExpandAllToolStripMenuItem"
        Me.ExpandAllToolStripMenuItem.Text = "#Expand All#"
        '
        'NewProductToolStripMenuItem
        '
        Me.NewProductToolStripMenuItem.Name = "NewProductToolStripMenuItem"
        Me.NewProductToolStripMenuItem.Text = "#Create Product#"
        '
        'TreeNewCategoryToolStripMenuItem
        '
        Me.TreeNewCategoryToolStripMenuItem.Name = "TreeNewCategoryToolStripMenuItem"
        Me.TreeNewCategoryToolStripMenuItem.Text = "#Create Category#"
        '
        'RenameCategoryToolStripMenuItem
        '
        Me.RenameCategoryToolStripMenuItem.Name = "RenameCategoryToolStripMenuItem"
        Me.RenameCategoryToolStripMenuItem.Text = "#Rename#"
        '
        'RenameProductToolStripMenuItem
        '
        Me.RenameProductToolStripMenuItem.Name = "RenameProductToolStripMenuItem"
        Me.RenameProductToolStripMenuItem.Text = "#Rename#"
        '
        'RenameInfoToolStripMenuItem
        '
        Me.RenameInfoToolStripMenuItem.Name = "RenameInfoToolStripMenuItem"
        Me.RenameInfoToolStripMenuItem.Text = "#Rename#"
        '
        'EditMetaToolStripMenuItem
        '
        Me.EditMetaToolStripMenuItem.Name = "EditMetaToolStripMenuItem"
        Me.EditMetaToolStripMenuItem.Text = "#Meta Data#"
        '
        'AddLinkToolStripMenuItem
        '
        Me.AddLinkToolStripMenuItem.Name = "AddLinkToolStripMenuItem"
        Me.AddLinkToolStripMenuItem.Text = "#Add Link#"
        '
        'DeleteLinksToolStripMenuItem
        '
        Me.DeleteLinksToolStripMenuItem.Name = "DeleteLinksToolStripMenuItem"
        Me.DeleteLinksToolStripMenuItem.Text = "#Delete Links#"
        '
        'TreeExpandToolStripMenuItem
        '
        Me.TreeExpandToolStripMenuItem.Name = "TreeExpandToolStripMenuItem"
        Me.TreeExpandToolStripMenuItem.Text = "#Expand/Collapse#"
        '
        'TreeExpandAllToolStripMenuItem
        '
        Me.TreeExpandAllToolStripMenuItem.Name = "TreeExpandAllToolStripMenuItem"
        Me.TreeExpandAllToolStripMenuItem.Text = "#Expand All#"
        '
        'PanelDockContainer1
        '
        Me.PanelDockContainer1.Location = New System.Drawing.Point(0, 0)
        Me.PanelDockContainer1.Name = "PanelDockContainer1"
        Me.PanelDockContainer1.Size = New System.Drawing.Size(200, 100)
        Me.PanelDockContainer1.TabIndex = 0
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.DotNetBarManager1.BottomDockSite = Me.DockSite4
        Me.DotNetBarManager1.DefinitionName = ""
        Me.DotNetBarManager1.EnableFullSizeDock = False
        Me.DotNetBarManager1.FillDockSite = Me.DockSite9
        Me.DotNetBarManager1.LeftDockSite = Me.DockSite1
        Me.DotNetBarManager1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.DotNetBarManager1.ParentForm = Me
        Me.DotNetBarManager1.RightDockSite = Me.DockSite2
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DotNetBarManager1.ToolbarBottomDockSite = Me.DockSite8
        Me.DotNetBarManager1.ToolbarLeftDockSite = Me.DockSite5
        Me.DotNetBarManager1.ToolbarRightDockSite = Me.DockSite6
        Me.DotNetBarManager1.ToolbarTopDockSite = Me.DockSite7
        Me.DotNetBarManager1.TopDockSite = Me.DockSite3
        Me.DotNetBarManager1.UseGlobalColorScheme = True
        '
        'DockSite4
        '
        Me.DockSite4.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite4.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite4.Location = New System.Drawing.Point(4, 611)
        Me.DockSite4.Name = "DockSite4"
        Me.DockSite4.Size = New System.Drawing.Size(1057, 0)
        Me.DockSite4.TabIndex = 5
        Me.DockSite4.TabStop = False
        '
        'DockSite9
        '
        Me.DockSite9.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite9.Controls.Add(Me.Bar2)
        Me.DockSite9.Controls.Add(Me.Bar5)
        Me.DockSite9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockSite9.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.Bar5, 266, 464), New DevComponents.DotNetBar.DocumentBarContainer(Me.Bar2, 639, 464)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.DockSite9.Location = New System.Drawing.Point(4, 60)
        Me.DockSite9.Name = "DockSite9"
        Me.DockSite9.Size = New System.Drawing.Size(1057, 551)
        Me.DockSite9.TabIndex = 10
        Me.DockSite9.TabStop = False
        '
        'Bar2
        '
        Me.Bar2.AccessibleDescription = "DotNetBar Bar (Bar2)"
        Me.Bar2.AccessibleName = "DotNetBar Bar"
        Me.Bar2.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Bar2.AlwaysDisplayDockTab = True
        Me.Bar2.CanCustomize = False
        Me.Bar2.CanDockBottom = False
        Me.Bar2.CanDockDocument = True
        Me.Bar2.CanDockLeft = False
        Me.Bar2.CanDockRight = False
        Me.Bar2.CanDockTop = False
        Me.Bar2.ColorScheme.BarBackground2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Bar2.ColorScheme.DockSiteBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.Bar2.ColorScheme.DockSiteBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Bar2.ColorScheme.ItemExpandedBackground = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Bar2.Controls.Add(Me.PanelMain)
        Me.Bar2.Controls.Add(Me.PanelOptions)
        Me.Bar2.Controls.Add(Me.PanelLinks)
        Me.Bar2.Controls.Add(Me.PanelDockContainer14)
        Me.Bar2.Controls.Add(Me.PanelOrderViewer)
        Me.Bar2.Controls.Add(Me.PanelDockContainer2)
        Me.Bar2.Controls.Add(Me.PanelDockContainer8)
        Me.Bar2.Controls.Add(Me.PanelDockContainer12)
        Me.Bar2.Controls.Add(Me.PanelShipping)
        Me.Bar2.DockTabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Top
        Me.Bar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockMain, Me.DockShipping, Me.DockOptions, Me.DockLinks, Me.DockAdvance, Me.DockOrderViewer, Me.DockProduct, Me.DockCategory, Me.DockContainerItem1})
        Me.Bar2.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.Bar2.Location = New System.Drawing.Point(312, 0)
        Me.Bar2.Name = "Bar2"
        Me.Bar2.SelectedDockTab = 0
        Me.Bar2.Size = New System.Drawing.Size(745, 551)
        Me.Bar2.Stretch = True
        Me.Bar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar2.TabIndex = 0
        Me.Bar2.TabNavigation = True
        Me.Bar2.TabStop = False
        Me.Bar2.Text = "&Options"
        '
        'PanelMain
        '
        Me.PanelMain.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelMain.Controls.Add(Me.LabelExpired)
        Me.PanelMain.Controls.Add(Me.label_name)
        Me.PanelMain.Controls.Add(Me.group_tax)
        Me.PanelMain.Controls.Add(Me.labelWebAddress)
        Me.PanelMain.Controls.Add(Me.group_metadata)
        Me.PanelMain.Controls.Add(Me.text_name)
        Me.PanelMain.Controls.Add(Me.combo_currency)
        Me.PanelMain.Controls.Add(Me.textWebAddress)
        Me.PanelMain.Controls.Add(Me.GrpThumbDefault)
        Me.PanelMain.Controls.Add(Me.label_currency)
        Me.PanelMain.Location = New System.Drawing.Point(3, 28)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(739, 520)
        Me.PanelMain.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelMain.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelMain.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelMain.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelMain.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelMain.Style.CornerDiameter = 4
        Me.PanelMain.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelMain.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelMain.Style.GradientAngle = 90
        Me.PanelMain.TabIndex = 0
        '
        'LabelExpired
        '
        Me.LabelExpired.BackColor = System.Drawing.Color.Transparent
        Me.LabelExpired.Location = New System.Drawing.Point(6, 15)
        Me.LabelExpired.Name = "LabelExpired"
        Me.LabelExpired.PaddingLeft = 25
        Me.LabelExpired.PaddingTop = 25
        Me.LabelExpired.Size = New System.Drawing.Size(681, 422)
        Me.LabelExpired.TabIndex = 38
        Me.LabelExpired.Text = "<b>This Version Has now Expired</b><p></p>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<b>Please D" & _
            "ownload the latest Version</b><p>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<a href=""http://www.store" & _
            ".example/download.htm"">Download Latest Version</a></p>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabelExpired.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelExpired.Visible = False
        '
        'label_name
        '
        Me.label_name.BackColor = System.Drawing.Color.Transparent
        Me.label_name.Location = New System.Drawing.Point(6, 14)
        Me.label_name.Name = "label_name"
        Me.label_name.Size = New System.Drawing.Size(192, 16)
        Me.label_name.TabIndex = 0
        Me.label_name.Tag = "p1"
        Me.label_name.Text = "#Name Label#"
        '
        'group_tax
        '
        Me.group_tax.BackColor = System.Drawing.Color.Transparent
        Me.group_tax.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_tax.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_tax.Controls.Add(Me.button_tax_delete)
        Me.group_tax.Controls.Add(Me.button_tax_edit)
        Me.group_tax.Controls.Add(Me.button_tax_add)
        Me.group_tax.Controls.Add(Me.Btn_SetDefaultTax)
        Me.group_tax.Controls.Add(Me.list_tax)
        Me.group_tax.IsShadowEnabled = True
        Me.group_tax.Location = New System.Drawing.Point(330, 14)
        Me.group_tax.Name = "group_tax"
        Me.group_tax.Size = New System.Drawing.Size(249, 294)
        Me.group_tax.Style = Nothing
        Me.group_tax.TabIndex = 5
        Me.group_tax.TabStop = False
        Me.group_tax.Text = "#Tax Items#"
        '
        'button_tax_delete
        '
        Me.button_tax_delete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_tax_delete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.button_tax_delete.Enabled = False
        Me.button_tax_delete.Location = New System.Drawing.Point(162, 221)
        Me.button_tax_delete.Name = "button_tax_delete"
        Me.button_tax_delete.OnPanel = False
        Me.button_tax_delete.Size = New System.Drawing.Size(64, 24)
        Me.button_tax_delete.TabIndex = 4
        Me.button_tax_delete.text = "#Delete#"
        Me.button_tax_delete.text = "#Delete#"
        '
        'button_tax_edit
        '
        Me.button_tax_edit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_tax_edit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.button_tax_edit.Enabled = False
        Me.button_tax_edit.Location = New System.Drawing.Point(98, 221)
        Me.button_tax_edit.Name = "button_tax_edit"
        Me.button_tax_edit.OnPanel = False
        Me.button_tax_edit.Size = New System.Drawing.Size(64, 24)
        Me.button_tax_edit.TabIndex = 3
        Me.button_tax_edit.text = "#Edit#"
        Me.button_tax_edit.text = "#Edit#"
        '
        'button_tax_add
        '
        Me.button_tax_add.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.button_tax_add.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.button_tax_add.Location = New System.Drawing.Point(34, 221)
        Me.button_tax_add.Name = "button_tax_add"
        Me.button_tax_add.OnPanel = False
        Me.button_tax_add.Size = New System.Drawing.Size(64, 24)
        Me.button_tax_add.TabIndex = 2
        Me.button_tax_add.text = "#Add#"
        Me.button_tax_add.text = "#Add#"
        '
        'Btn_SetDefaultTax
        '
        Me.Btn_SetDefaultTax.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Btn_SetDefaultTax.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Btn_SetDefaultTax.Enabled = False
        Me.Btn_SetDefaultTax.Location = New System.Drawing.Point(160, 190)
        Me.Btn_SetDefaultTax.Name = "Btn_SetDefaultTax"
        Me.Btn_SetDefaultTax.OnPanel = False
        Me.Btn_SetDefaultTax.Size = New System.Drawing.Size(64, 24)
        Me.Btn_SetDefaultTax.TabIndex = 1
        Me.Btn_SetDefaultTax.text = "#SetAsDefault#"
        Me.Btn_SetDefaultTax.text = "#SetAsDefault#"
        '
        'list_tax
        '
        '
        '
        '
        Me.list_tax.Border.Class = "ListViewBorder"
        Me.list_tax.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.column_tax_name, Me.column_tax_value})
        Me.list_tax.FullRowSelect = True
        Me.list_tax.GridLines = True
        Me.list_tax.Location = New System.Drawing.Point(16, 20)
        Me.list_tax.Name = "list_tax"
        Me.list_tax.OnPanel = False
        Me.list_tax.Size = New System.Drawing.Size(208, 162)
        Me.list_tax.TabIndex = 0
        Me.list_tax.UseCompatibleStateImageBehavior = False
        Me.list_tax.UseFrameWork = False
        Me.list_tax.View = System.Windows.Forms.View.Details
        '
        'column_tax_name
        '
        Me.column_tax_name.Text = "#Tax Name#"
        Me.column_tax_name.Width = 137
        '
        'column_tax_value
        '
        Me.column_tax_value.Text = "#Tax %#"
        Me.column_tax_value.Width = 71
        '
        'labelWebAddress
        '
        Me.labelWebAddress.AutoSize = True
        Me.labelWebAddress.BackColor = System.Drawing.Color.Transparent
        Me.labelWebAddress.Location = New System.Drawing.Point(75, 55)
        Me.labelWebAddress.Name = "labelWebAddress"
        Me.labelWebAddress.Size = New System.Drawing.Size(228, 13)
        Me.labelWebAddress.TabIndex = 37
        Me.labelWebAddress.Text = "WebAddress (i.e. http://www.store.example)"
        '
        'group_metadata
        '
        Me.group_metadata.BackColor = System.Drawing.Color.Transparent
        Me.group_metadata.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_metadata.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_metadata.Controls.Add(Me.text_keywords)
        Me.group_metadata.Controls.Add(Me.label_keywords)
        Me.group_metadata.Controls.Add(Me.text_metadescription)
        Me.group_metadata.Controls.Add(Me.text_metatitle)
        Me.group_metadata.Controls.Add(Me.label_metatitle)
        Me.group_metadata.Controls.Add(Me.label_metadescription)
        Me.group_metadata.IsShadowEnabled = True
        Me.group_metadata.Location = New System.Drawing.Point(6, 97)
        Me.group_metadata.Name = "group_metadata"
        Me.group_metadata.Size = New System.Drawing.Size(316, 211)
        Me.group_metadata.Style = Nothing
        Me.group_metadata.TabIndex = 4
        Me.group_metadata.TabStop = False
        Me.group_metadata.Text = "#Meta Data#"
        '
        'text_keywords
        '
        Me.text_keywords.Location = New System.Drawing.Point(6, 144)
        Me.text_keywords.Multiline = True
        Me.text_keywords.Name = "text_keywords"
        Me.text_keywords.OnPanel = False
        Me.text_keywords.Size = New System.Drawing.Size(300, 45)
        Me.text_keywords.TabIndex = 5
        '
        'label_keywords
        '
        Me.label_keywords.Location = New System.Drawing.Point(6, 128)
        Me.label_keywords.Name = "label_keywords"
        Me.label_keywords.Size = New System.Drawing.Size(144, 16)
        Me.label_keywords.TabIndex = 4
        Me.label_keywords.Text = "#Keywords#"
        '
        'text_metadescription
        '
        Me.text_metadescription.Location = New System.Drawing.Point(6, 89)
        Me.text_metadescription.Multiline = True
        Me.text_metadescription.Name = "text_metadescription"
        Me.text_metadescription.OnPanel = False
        Me.text_metadescription.Size = New System.Drawing.Size(300, 36)
        Me.text_metadescription.TabIndex = 3
        Me.text_metadescription.UseFrameWork = False
        '
        'text_metatitle
        '
        Me.text_metatitle.Location = New System.Drawing.Point(6, 33)
        Me.text_metatitle.Multiline = True
        Me.text_metatitle.Name = "text_metatitle"
        Me.text_metatitle.OnPanel = False
        Me.text_metatitle.Size = New System.Drawing.Size(300, 36)
        Me.text_metatitle.TabIndex = 1
        Me.text_metatitle.UseFrameWork = False
        '
        'label_metatitle
        '
        Me.label_metatitle.Location = New System.Drawing.Point(6, 17)
        Me.label_metatitle.Name = "label_metatitle"
        Me.label_metatitle.Size = New System.Drawing.Size(144, 16)
        Me.label_metatitle.TabIndex = 0
        Me.label_metatitle.Text = "#Title#"
        '
        'label_metadescription
        '
        Me.label_metadescription.Location = New System.Drawing.Point(6, 74)
        Me.label_metadescription.Name = "label_metadescription"
        Me.label_metadescription.Size = New System.Drawing.Size(144, 16)
        Me.label_metadescription.TabIndex = 2
        Me.label_metadescription.Text = "#Description#"
        '
        'text_name
        '
        Me.text_name.Location = New System.Drawing.Point(6, 30)
        Me.text_name.Name = "text_name"
        Me.text_name.OnPanel = False
        Me.text_name.Size = New System.Drawing.Size(312, 21)
        Me.text_name.TabIndex = 1
        Me.text_name.Tag = "p1"
        Me.text_name.UseFrameWork = False
        '
        'combo_currency
        '
        Me.combo_currency.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.combo_currency.FormattingEnabled = True
        Me.combo_currency.Items.AddRange(New Object() {"$", "£", "€", "No currency symbol"})
        Me.combo_currency.Location = New System.Drawing.Point(6, 71)
        Me.combo_currency.Name = "combo_currency"
        Me.combo_currency.OnPanel = False
        Me.combo_currency.Size = New System.Drawing.Size(48, 22)
        Me.combo_currency.TabIndex = 3
        Me.combo_currency.UseFrameWork = False
        '
        'textWebAddress
        '
        Me.textWebAddress.Location = New System.Drawing.Point(77, 71)
        Me.textWebAddress.Name = "textWebAddress"
        Me.textWebAddress.OnPanel = False
        Me.textWebAddress.Size = New System.Drawing.Size(241, 21)
        Me.textWebAddress.TabIndex = 36
        '
        'GrpThumbDefault
        '
        Me.GrpThumbDefault.BackColor = System.Drawing.Color.Transparent
        Me.GrpThumbDefault.CanvasColor = System.Drawing.SystemColors.Control
        Me.GrpThumbDefault.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GrpThumbDefault.Controls.Add(Me.Slider_Thumb)
        Me.GrpThumbDefault.Controls.Add(Me.chkForceThumb)
        Me.GrpThumbDefault.Controls.Add(Me.up_down_thumbx)
        Me.GrpThumbDefault.Controls.Add(Me.buttonimagepath)
        Me.GrpThumbDefault.Controls.Add(Me.txtdefaultimagepath)
        Me.GrpThumbDefault.Controls.Add(Me.lblDefaultImagePath)
        Me.GrpThumbDefault.Controls.Add(Me.up_down_thumby)
        Me.GrpThumbDefault.Controls.Add(Me.RadioimageWidth)
        Me.GrpThumbDefault.Controls.Add(Me.Radimageheight)
        Me.GrpThumbDefault.IsShadowEnabled = True
        Me.GrpThumbDefault.Location = New System.Drawing.Point(6, 314)
        Me.GrpThumbDefault.Name = "GrpThumbDefault"
        Me.GrpThumbDefault.Size = New System.Drawing.Size(573, 103)
        Me.GrpThumbDefault.Style = Nothing
        Me.GrpThumbDefault.TabIndex = 6
        Me.GrpThumbDefault.TabStop = False
        Me.GrpThumbDefault.Text = "Image Defaults"
        '
        'Slider_Thumb
        '
        Me.Slider_Thumb.LabelWidth = 128
        Me.Slider_Thumb.Location = New System.Drawing.Point(208, 63)
        Me.Slider_Thumb.Name = "Slider_Thumb"
        Me.Slider_Thumb.Size = New System.Drawing.Size(287, 23)
        Me.Slider_Thumb.TabIndex = 22
        Me.Slider_Thumb.Text = "ThumbNail Quality"
        Me.Slider_Thumb.Value = 65
        '
        'chkForceThumb
        '
        Me.chkForceThumb.BackColor = System.Drawing.Color.Transparent
        Me.chkForceThumb.Location = New System.Drawing.Point(7, 66)
        Me.chkForceThumb.Name = "chkForceThumb"
        Me.chkForceThumb.OnPanel = False
        Me.chkForceThumb.Size = New System.Drawing.Size(387, 16)
        Me.chkForceThumb.TabIndex = 21
        Me.chkForceThumb.Text = "Force Publisher to use these values?"
        Me.chkForceThumb.UseFrameWork = False
        Me.chkForceThumb.UseVisualStyleBackColor = False
        '
        'up_down_thumbx
        '
        Me.up_down_thumbx.Location = New System.Drawing.Point(68, 14)
        Me.up_down_thumbx.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.up_down_thumbx.Name = "up_down_thumbx"
        Me.up_down_thumbx.OnPanel = False
        Me.up_down_thumbx.Size = New System.Drawing.Size(120, 21)
        Me.up_down_thumbx.TabIndex = 2
        Me.up_down_thumbx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_thumbx.UseFrameWork = False
        '
        'buttonimagepath
        '
        Me.buttonimagepath.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonimagepath.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.buttonimagepath.Location = New System.Drawing.Point(503, 38)
        Me.buttonimagepath.Name = "buttonimagepath"
        Me.buttonimagepath.OnPanel = False
        Me.buttonimagepath.Size = New System.Drawing.Size(22, 22)
        Me.buttonimagepath.TabIndex = 6
        Me.buttonimagepath.text = "..."
        Me.buttonimagepath.text = "..."
        '
        'txtdefaultimagepath
        '
        Me.txtdefaultimagepath.Enabled = False
        Me.txtdefaultimagepath.Location = New System.Drawing.Point(208, 38)
        Me.txtdefaultimagepath.Name = "txtdefaultimagepath"
        Me.txtdefaultimagepath.OnPanel = False
        Me.txtdefaultimagepath.Size = New System.Drawing.Size(288, 21)
        Me.txtdefaultimagepath.TabIndex = 5
        Me.txtdefaultimagepath.UseFrameWork = False
        '
        'lblDefaultImagePath
        '
        Me.lblDefaultImagePath.Location = New System.Drawing.Point(205, 16)
        Me.lblDefaultImagePath.Name = "lblDefaultImagePath"
        Me.lblDefaultImagePath.Size = New System.Drawing.Size(291, 13)
        Me.lblDefaultImagePath.TabIndex = 4
        Me.lblDefaultImagePath.Text = "Default Image Path"
        '
        'up_down_thumby
        '
        Me.up_down_thumby.Location = New System.Drawing.Point(68, 38)
        Me.up_down_thumby.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.up_down_thumby.Name = "up_down_thumby"
        Me.up_down_thumby.OnPanel = False
        Me.up_down_thumby.Size = New System.Drawing.Size(120, 21)
        Me.up_down_thumby.TabIndex = 3
        Me.up_down_thumby.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_thumby.UseFrameWork = False
        '
        'RadioimageWidth
        '
        Me.RadioimageWidth.AutoSize = True
        Me.RadioimageWidth.Location = New System.Drawing.Point(8, 14)
        Me.RadioimageWidth.Name = "RadioimageWidth"
        Me.RadioimageWidth.OnPanel = False
        Me.RadioimageWidth.Size = New System.Drawing.Size(53, 17)
        Me.RadioimageWidth.TabIndex = 0
        Me.RadioimageWidth.TabStop = True
        Me.RadioimageWidth.Text = "Width"
        Me.RadioimageWidth.UseFrameWork = False
        Me.RadioimageWidth.UseVisualStyleBackColor = True
        '
        'Radimageheight
        '
        Me.Radimageheight.Location = New System.Drawing.Point(8, 36)
        Me.Radimageheight.Name = "Radimageheight"
        Me.Radimageheight.OnPanel = False
        Me.Radimageheight.Size = New System.Drawing.Size(104, 24)
        Me.Radimageheight.TabIndex = 1
        Me.Radimageheight.TabStop = True
        Me.Radimageheight.Text = "Height"
        Me.Radimageheight.UseFrameWork = False
        Me.Radimageheight.UseVisualStyleBackColor = True
        '
        'label_currency
        '
        Me.label_currency.BackColor = System.Drawing.Color.Transparent
        Me.label_currency.Location = New System.Drawing.Point(6, 55)
        Me.label_currency.Name = "label_currency"
        Me.label_currency.Size = New System.Drawing.Size(128, 16)
        Me.label_currency.TabIndex = 2
        Me.label_currency.Text = "#currency#"
        '
        'PanelDockContainer14
        '
        Me.PanelDockContainer14.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer14.Controls.Add(Me.SF4_Label3)
        Me.PanelDockContainer14.Controls.Add(Me.textExtraMeta)
        Me.PanelDockContainer14.Controls.Add(Me.chkTaxRow)
        Me.PanelDockContainer14.Controls.Add(Me.txtvoucher)
        Me.PanelDockContainer14.Controls.Add(Me.GroupBread)
        Me.PanelDockContainer14.Controls.Add(Me.chkTaxExempt)
        Me.PanelDockContainer14.Controls.Add(Me.chkJumptoCart)
        Me.PanelDockContainer14.Controls.Add(Me.VoucherLabel)
        Me.PanelDockContainer14.Controls.Add(Me.labelEmptyCartPrompt)
        Me.PanelDockContainer14.Controls.Add(Me.textMinOrder)
        Me.PanelDockContainer14.Controls.Add(Me.chkReloadPage)
        Me.PanelDockContainer14.Controls.Add(Me.ChkUseVoucher)
        Me.PanelDockContainer14.Controls.Add(Me.LabelMinOrderPrompt)
        Me.PanelDockContainer14.Controls.Add(Me.textEmptyCart)
        Me.PanelDockContainer14.Controls.Add(Me.grpShopAlertColour)
        Me.PanelDockContainer14.Controls.Add(Me.labelextrahtml)
        Me.PanelDockContainer14.Controls.Add(Me.LabelMinOrderValue)
        Me.PanelDockContainer14.Controls.Add(Me.NumMinOrd)
        Me.PanelDockContainer14.Controls.Add(Me.textExtraHtml)
        Me.PanelDockContainer14.Controls.Add(Me.ChkDisplayNotice)
        Me.PanelDockContainer14.Controls.Add(Me.chkDisplayShipping)
        Me.PanelDockContainer14.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer14.Name = "PanelDockContainer14"
        Me.PanelDockContainer14.Size = New System.Drawing.Size(739, 520)
        Me.PanelDockContainer14.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer14.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer14.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelDockContainer14.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelDockContainer14.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer14.Style.CornerDiameter = 4
        Me.PanelDockContainer14.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelDockContainer14.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer14.Style.GradientAngle = 90
        Me.PanelDockContainer14.TabIndex = 12
        '
        'SF4_Label3
        '
        Me.SF4_Label3.AutoSize = True
        Me.SF4_Label3.BackColor = System.Drawing.Color.Transparent
        Me.SF4_Label3.Location = New System.Drawing.Point(313, 273)
        Me.SF4_Label3.Name = "SF4_Label3"
        Me.SF4_Label3.Size = New System.Drawing.Size(103, 13)
        Me.SF4_Label3.TabIndex = 40
        Me.SF4_Label3.Text = "Custom Meta Items "
        '
        'textExtraMeta
        '
        Me.textExtraMeta.Location = New System.Drawing.Point(316, 288)
        Me.textExtraMeta.Multiline = True
        Me.textExtraMeta.Name = "textExtraMeta"
        Me.textExtraMeta.OnPanel = False
        Me.textExtraMeta.Size = New System.Drawing.Size(339, 123)
        Me.textExtraMeta.TabIndex = 39
        '
        'chkTaxRow
        '
        Me.chkTaxRow.BackColor = System.Drawing.Color.Transparent
        Me.chkTaxRow.Location = New System.Drawing.Point(14, 82)
        Me.chkTaxRow.Name = "chkTaxRow"
        Me.chkTaxRow.OnPanel = False
        Me.chkTaxRow.Size = New System.Drawing.Size(106, 17)
        Me.chkTaxRow.TabIndex = 19
        Me.chkTaxRow.Text = "Display Tax Row"
        Me.chkTaxRow.UseFrameWork = False
        Me.chkTaxRow.UseVisualStyleBackColor = False
        '
        'txtvoucher
        '
        Me.txtvoucher.Location = New System.Drawing.Point(382, 227)
        Me.txtvoucher.Name = "txtvoucher"
        Me.txtvoucher.OnPanel = False
        Me.txtvoucher.Size = New System.Drawing.Size(273, 21)
        Me.txtvoucher.TabIndex = 37
        '
        'GroupBread
        '
        Me.GroupBread.BackColor = System.Drawing.Color.Transparent
        Me.GroupBread.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupBread.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupBread.Controls.Add(Me.textHomePage)
        Me.GroupBread.Controls.Add(Me.LabelHomePageName)
        Me.GroupBread.Controls.Add(Me.textBreadSeperator)
        Me.GroupBread.Controls.Add(Me.LabelBreadSeperator)
        Me.GroupBread.Controls.Add(Me.chkUseBread)
        Me.GroupBread.IsShadowEnabled = True
        Me.GroupBread.Location = New System.Drawing.Point(373, 9)
        Me.GroupBread.Name = "GroupBread"
        Me.GroupBread.Size = New System.Drawing.Size(282, 165)
        Me.GroupBread.Style = Nothing
        Me.GroupBread.TabIndex = 27
        Me.GroupBread.TabStop = False
        Me.GroupBread.Text = "BreadCrumbs"
        '
        'textHomePage
        '
        Me.textHomePage.Location = New System.Drawing.Point(9, 59)
        Me.textHomePage.Name = "textHomePage"
        Me.textHomePage.OnPanel = False
        Me.textHomePage.Size = New System.Drawing.Size(267, 21)
        Me.textHomePage.TabIndex = 1
        '
        'LabelHomePageName
        '
        Me.LabelHomePageName.AutoSize = True
        Me.LabelHomePageName.Location = New System.Drawing.Point(6, 43)
        Me.LabelHomePageName.Name = "LabelHomePageName"
        Me.LabelHomePageName.Size = New System.Drawing.Size(91, 13)
        Me.LabelHomePageName.TabIndex = 3
        Me.LabelHomePageName.Text = "Home Page Name"
        '
        'textBreadSeperator
        '
        Me.textBreadSeperator.Location = New System.Drawing.Point(9, 112)
        Me.textBreadSeperator.Name = "textBreadSeperator"
        Me.textBreadSeperator.OnPanel = False
        Me.textBreadSeperator.Size = New System.Drawing.Size(130, 21)
        Me.textBreadSeperator.TabIndex = 2
        '
        'LabelBreadSeperator
        '
        Me.LabelBreadSeperator.AutoSize = True
        Me.LabelBreadSeperator.Location = New System.Drawing.Point(6, 90)
        Me.LabelBreadSeperator.Name = "LabelBreadSeperator"
        Me.LabelBreadSeperator.Size = New System.Drawing.Size(117, 13)
        Me.LabelBreadSeperator.TabIndex = 1
        Me.LabelBreadSeperator.Text = "BreadCrumb Separator"
        '
        'chkUseBread
        '
        Me.chkUseBread.BackColor = System.Drawing.Color.Transparent
        Me.chkUseBread.Location = New System.Drawing.Point(9, 18)
        Me.chkUseBread.Name = "chkUseBread"
        Me.chkUseBread.OnPanel = False
        Me.chkUseBread.Size = New System.Drawing.Size(111, 17)
        Me.chkUseBread.TabIndex = 0
        Me.chkUseBread.Text = "Use BreadCrumbs"
        Me.chkUseBread.UseFrameWork = False
        Me.chkUseBread.UseVisualStyleBackColor = True
        '
        'chkTaxExempt
        '
        Me.chkTaxExempt.BackColor = System.Drawing.Color.Transparent
        Me.chkTaxExempt.Location = New System.Drawing.Point(14, 106)
        Me.chkTaxExempt.Name = "chkTaxExempt"
        Me.chkTaxExempt.OnPanel = False
        Me.chkTaxExempt.Size = New System.Drawing.Size(181, 16)
        Me.chkTaxExempt.TabIndex = 20
        Me.chkTaxExempt.Text = "Display Tax Exempt"
        Me.chkTaxExempt.UseFrameWork = False
        Me.chkTaxExempt.UseVisualStyleBackColor = False
        '
        'chkJumptoCart
        '
        Me.chkJumptoCart.BackColor = System.Drawing.Color.Transparent
        Me.chkJumptoCart.Location = New System.Drawing.Point(14, 254)
        Me.chkJumptoCart.Name = "chkJumptoCart"
        Me.chkJumptoCart.OnPanel = False
        Me.chkJumptoCart.Size = New System.Drawing.Size(181, 16)
        Me.chkJumptoCart.TabIndex = 28
        Me.chkJumptoCart.Text = "Jump to Cart on Purchase"
        Me.chkJumptoCart.UseFrameWork = False
        Me.chkJumptoCart.UseVisualStyleBackColor = False
        '
        'VoucherLabel
        '
        Me.VoucherLabel.AutoSize = True
        Me.VoucherLabel.BackColor = System.Drawing.Color.Transparent
        Me.VoucherLabel.Location = New System.Drawing.Point(379, 211)
        Me.VoucherLabel.Name = "VoucherLabel"
        Me.VoucherLabel.Size = New System.Drawing.Size(71, 13)
        Me.VoucherLabel.TabIndex = 38
        Me.VoucherLabel.Text = "Voucher Text"
        '
        'labelEmptyCartPrompt
        '
        Me.labelEmptyCartPrompt.AutoSize = True
        Me.labelEmptyCartPrompt.BackColor = System.Drawing.Color.Transparent
        Me.labelEmptyCartPrompt.Location = New System.Drawing.Point(11, 213)
        Me.labelEmptyCartPrompt.Name = "labelEmptyCartPrompt"
        Me.labelEmptyCartPrompt.Size = New System.Drawing.Size(105, 13)
        Me.labelEmptyCartPrompt.TabIndex = 26
        Me.labelEmptyCartPrompt.Text = "Empty Cart Prompt :"
        '
        'textMinOrder
        '
        Me.textMinOrder.Location = New System.Drawing.Point(14, 187)
        Me.textMinOrder.Name = "textMinOrder"
        Me.textMinOrder.OnPanel = False
        Me.textMinOrder.Size = New System.Drawing.Size(356, 21)
        Me.textMinOrder.TabIndex = 22
        '
        'chkReloadPage
        '
        Me.chkReloadPage.BackColor = System.Drawing.Color.Transparent
        Me.chkReloadPage.Location = New System.Drawing.Point(201, 256)
        Me.chkReloadPage.Name = "chkReloadPage"
        Me.chkReloadPage.OnPanel = False
        Me.chkReloadPage.Size = New System.Drawing.Size(181, 16)
        Me.chkReloadPage.TabIndex = 29
        Me.chkReloadPage.Text = "Reload Page on Purchase"
        Me.chkReloadPage.UseFrameWork = False
        Me.chkReloadPage.UseVisualStyleBackColor = False
        '
        'ChkUseVoucher
        '
        Me.ChkUseVoucher.BackColor = System.Drawing.Color.Transparent
        Me.ChkUseVoucher.Location = New System.Drawing.Point(382, 195)
        Me.ChkUseVoucher.Name = "ChkUseVoucher"
        Me.ChkUseVoucher.OnPanel = False
        Me.ChkUseVoucher.Size = New System.Drawing.Size(111, 17)
        Me.ChkUseVoucher.TabIndex = 36
        Me.ChkUseVoucher.Text = "Use Vouchers"
        Me.ChkUseVoucher.UseFrameWork = False
        Me.ChkUseVoucher.UseVisualStyleBackColor = True
        '
        'LabelMinOrderPrompt
        '
        Me.LabelMinOrderPrompt.AutoSize = True
        Me.LabelMinOrderPrompt.BackColor = System.Drawing.Color.Transparent
        Me.LabelMinOrderPrompt.Location = New System.Drawing.Point(11, 171)
        Me.LabelMinOrderPrompt.Name = "LabelMinOrderPrompt"
        Me.LabelMinOrderPrompt.Size = New System.Drawing.Size(122, 13)
        Me.LabelMinOrderPrompt.TabIndex = 25
        Me.LabelMinOrderPrompt.Text = "Minimum Order Prompt :"
        '
        'textEmptyCart
        '
        Me.textEmptyCart.Location = New System.Drawing.Point(14, 227)
        Me.textEmptyCart.Name = "textEmptyCart"
        Me.textEmptyCart.OnPanel = False
        Me.textEmptyCart.Size = New System.Drawing.Size(357, 21)
        Me.textEmptyCart.TabIndex = 23
        '
        'grpShopAlertColour
        '
        Me.grpShopAlertColour.BackColor = System.Drawing.Color.Transparent
        Me.grpShopAlertColour.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpShopAlertColour.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpShopAlertColour.Controls.Add(Me.RibbonBarColour)
        Me.grpShopAlertColour.IsShadowEnabled = True
        Me.grpShopAlertColour.Location = New System.Drawing.Point(136, 9)
        Me.grpShopAlertColour.Name = "grpShopAlertColour"
        Me.grpShopAlertColour.Size = New System.Drawing.Size(235, 85)
        Me.grpShopAlertColour.Style = Nothing
        Me.grpShopAlertColour.TabIndex = 31
        Me.grpShopAlertColour.TabStop = False
        Me.grpShopAlertColour.Text = "Custom Alert Colours"
        '
        'RibbonBarColour
        '
        Me.RibbonBarColour.AutoOverflowEnabled = True
        '
        '
        '
        Me.RibbonBarColour.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonBarColour.BackgroundStyle.BackColorGradientAngle = 90
        Me.RibbonBarColour.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonBarColour.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonBarColour.BackgroundStyle.BorderBottomWidth = 1
        Me.RibbonBarColour.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonBarColour.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonBarColour.BackgroundStyle.BorderLeftWidth = 1
        Me.RibbonBarColour.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonBarColour.BackgroundStyle.BorderRightWidth = 1
        Me.RibbonBarColour.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonBarColour.BackgroundStyle.BorderTopWidth = 1
        Me.RibbonBarColour.BackgroundStyle.CornerDiameter = 4
        Me.RibbonBarColour.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonBarColour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonBarColour.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ColorPickerDropDown1, Me.ColorPickerDropDown2})
        Me.RibbonBarColour.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBarColour.Location = New System.Drawing.Point(3, 17)
        Me.RibbonBarColour.Name = "RibbonBarColour"
        Me.RibbonBarColour.ResizeItemsToFit = False
        Me.RibbonBarColour.Size = New System.Drawing.Size(229, 65)
        Me.RibbonBarColour.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBarColour.TabIndex = 2
        '
        'ColorPickerDropDown1
        '
        Me.ColorPickerDropDown1.AutoExpandOnClick = True
        Me.ColorPickerDropDown1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ColorPickerDropDown1.ImagePaddingHorizontal = 8
        Me.ColorPickerDropDown1.Name = "ColorPickerDropDown1"
        Me.ColorPickerDropDown1.Text = "Normal Alert Colour"
        '
        'ColorPickerDropDown2
        '
        Me.ColorPickerDropDown2.AutoExpandOnClick = True
        Me.ColorPickerDropDown2.ImagePaddingHorizontal = 8
        Me.ColorPickerDropDown2.Name = "ColorPickerDropDown2"
        Me.ColorPickerDropDown2.Text = "Error Alert Colour"
        '
        'labelextrahtml
        '
        Me.labelextrahtml.AutoSize = True
        Me.labelextrahtml.BackColor = System.Drawing.Color.Transparent
        Me.labelextrahtml.Location = New System.Drawing.Point(11, 273)
        Me.labelextrahtml.Name = "labelextrahtml"
        Me.labelextrahtml.Size = New System.Drawing.Size(78, 13)
        Me.labelextrahtml.TabIndex = 33
        Me.labelextrahtml.Text = "Tracking Code "
        '
        'LabelMinOrderValue
        '
        Me.LabelMinOrderValue.AutoSize = True
        Me.LabelMinOrderValue.BackColor = System.Drawing.Color.Transparent
        Me.LabelMinOrderValue.Location = New System.Drawing.Point(11, 138)
        Me.LabelMinOrderValue.Name = "LabelMinOrderValue"
        Me.LabelMinOrderValue.Size = New System.Drawing.Size(114, 13)
        Me.LabelMinOrderValue.TabIndex = 24
        Me.LabelMinOrderValue.Text = "Minimum Order Value :"
        '
        'NumMinOrd
        '
        Me.NumMinOrd.DecimalPlaces = 2
        Me.NumMinOrd.Location = New System.Drawing.Point(133, 136)
        Me.NumMinOrd.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumMinOrd.Name = "NumMinOrd"
        Me.NumMinOrd.OnPanel = False
        Me.NumMinOrd.Size = New System.Drawing.Size(120, 21)
        Me.NumMinOrd.TabIndex = 21
        Me.NumMinOrd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumMinOrd.UseFrameWork = False
        '
        'textExtraHtml
        '
        Me.textExtraHtml.Location = New System.Drawing.Point(13, 289)
        Me.textExtraHtml.Multiline = True
        Me.textExtraHtml.Name = "textExtraHtml"
        Me.textExtraHtml.OnPanel = False
        Me.textExtraHtml.Size = New System.Drawing.Size(286, 122)
        Me.textExtraHtml.TabIndex = 32
        '
        'ChkDisplayNotice
        '
        Me.ChkDisplayNotice.BackColor = System.Drawing.Color.Transparent
        Me.ChkDisplayNotice.Location = New System.Drawing.Point(14, 34)
        Me.ChkDisplayNotice.Name = "ChkDisplayNotice"
        Me.ChkDisplayNotice.OnPanel = False
        Me.ChkDisplayNotice.Size = New System.Drawing.Size(150, 17)
        Me.ChkDisplayNotice.TabIndex = 17
        Me.ChkDisplayNotice.Text = "Display Added Notification"
        Me.ChkDisplayNotice.UseFrameWork = False
        Me.ChkDisplayNotice.UseVisualStyleBackColor = False
        '
        'chkDisplayShipping
        '
        Me.chkDisplayShipping.BackColor = System.Drawing.Color.Transparent
        Me.chkDisplayShipping.Location = New System.Drawing.Point(14, 58)
        Me.chkDisplayShipping.Name = "chkDisplayShipping"
        Me.chkDisplayShipping.OnPanel = False
        Me.chkDisplayShipping.Size = New System.Drawing.Size(129, 17)
        Me.chkDisplayShipping.TabIndex = 18
        Me.chkDisplayShipping.Text = "Display Shipping Row"
        Me.chkDisplayShipping.UseFrameWork = False
        Me.chkDisplayShipping.UseVisualStyleBackColor = False
        '
        'PanelDockContainer2
        '
        Me.PanelDockContainer2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer2.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer2.Name = "PanelDockContainer2"
        Me.PanelDockContainer2.Size = New System.Drawing.Size(739, 520)
        Me.PanelDockContainer2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer2.Style.GradientAngle = 90
        Me.PanelDockContainer2.TabIndex = 7
        '
        'PanelDockContainer8
        '
        Me.PanelDockContainer8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer8.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer8.Name = "PanelDockContainer8"
        Me.PanelDockContainer8.Size = New System.Drawing.Size(739, 520)
        Me.PanelDockContainer8.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer8.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer8.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer8.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer8.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer8.Style.GradientAngle = 90
        Me.PanelDockContainer8.TabIndex = 8
        '
        'PanelDockContainer12
        '
        Me.PanelDockContainer12.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer12.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer12.Name = "PanelDockContainer12"
        Me.PanelDockContainer12.Size = New System.Drawing.Size(739, 520)
        Me.PanelDockContainer12.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer12.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer12.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer12.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer12.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer12.Style.GradientAngle = 90
        Me.PanelDockContainer12.TabIndex = 10
        '
        'DockMain
        '
        Me.DockMain.Control = Me.PanelMain
        Me.DockMain.DefaultFloatingSize = New System.Drawing.Size(568, 382)
        Me.DockMain.Image = Global.LorraVik.My.Resources.Resources.shop_name
        Me.DockMain.Name = "DockMain"
        Me.DockMain.Text = "&Main"
        '
        'DockShipping
        '
        Me.DockShipping.Control = Me.PanelShipping
        Me.DockShipping.DefaultFloatingSize = New System.Drawing.Size(568, 342)
        Me.DockShipping.Name = "DockShipping"
        Me.DockShipping.Text = "&Shipping"
        '
        'DockOptions
        '
        Me.DockOptions.Control = Me.PanelOptions
        Me.DockOptions.DefaultFloatingSize = New System.Drawing.Size(568, 342)
        Me.DockOptions.Name = "DockOptions"
        Me.DockOptions.Text = "&Options"
        '
        'DockLinks
        '
        Me.DockLinks.Control = Me.PanelLinks
        Me.DockLinks.DefaultFloatingSize = New System.Drawing.Size(568, 342)
        Me.DockLinks.Name = "DockLinks"
        Me.DockLinks.Text = "&Links"
        '
        'DockAdvance
        '
        Me.DockAdvance.Control = Me.PanelDockContainer14
        Me.DockAdvance.Name = "DockAdvance"
        Me.DockAdvance.Text = "&Advanced"
        '
        'DockOrderViewer
        '
        Me.DockOrderViewer.Control = Me.PanelOrderViewer
        Me.DockOrderViewer.DefaultFloatingSize = New System.Drawing.Size(640, 480)
        Me.DockOrderViewer.Name = "DockOrderViewer"
        Me.DockOrderViewer.Text = "Order &Viewer"
        '
        'DockProduct
        '
        Me.DockProduct.Control = Me.PanelDockContainer2
        Me.DockProduct.DefaultFloatingSize = New System.Drawing.Size(638, 514)
        Me.DockProduct.Image = Global.LorraVik.My.Resources.Resources.product_page
        Me.DockProduct.Name = "DockProduct"
        Me.DockProduct.Text = "&Product"
        Me.DockProduct.Visible = False
        '
        'DockCategory
        '
        Me.DockCategory.Control = Me.PanelDockContainer8
        Me.DockCategory.DefaultFloatingSize = New System.Drawing.Size(638, 536)
        Me.DockCategory.Image = Global.LorraVik.My.Resources.Resources.category_icon
        Me.DockCategory.Name = "DockCategory"
        Me.DockCategory.Text = "&Category"
        Me.DockCategory.Visible = False
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Control = Me.PanelDockContainer12
        Me.DockContainerItem1.Image = Global.LorraVik.My.Resources.Resources.info_page
        Me.DockContainerItem1.Name = "DockContainerItem1"
        Me.DockContainerItem1.Text = "InfoPage"
        Me.DockContainerItem1.Visible = False
        '
        'Bar5
        '
        Me.Bar5.AccessibleDescription = "DotNetBar Bar (Bar5)"
        Me.Bar5.AccessibleName = "DotNetBar Bar"
        Me.Bar5.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Bar5.AlwaysDisplayDockTab = True
        Me.Bar5.CanCustomize = False
        Me.Bar5.CanDockBottom = False
        Me.Bar5.CanDockDocument = True
        Me.Bar5.CanDockLeft = False
        Me.Bar5.CanDockRight = False
        Me.Bar5.CanDockTop = False
        Me.Bar5.Controls.Add(Me.PanelTree)
        Me.Bar5.Controls.Add(Me.PanelDockContainer13)
        Me.Bar5.Controls.Add(Me.PanelDockContainer9)
        Me.Bar5.Controls.Add(Me.PanelDockContainer10)
        Me.Bar5.Controls.Add(Me.PanelDockContainer11)
        Me.Bar5.DockTabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Top
        Me.Bar5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem2, Me.DockTree, Me.DockPublish2, Me.DockTheme, Me.DockFTP})
        Me.Bar5.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.Bar5.Location = New System.Drawing.Point(0, 0)
        Me.Bar5.Name = "Bar5"
        Me.Bar5.SelectedDockTab = 1
        Me.Bar5.Size = New System.Drawing.Size(309, 551)
        Me.Bar5.Stretch = True
        Me.Bar5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar5.TabIndex = 1
        Me.Bar5.TabStop = False
        Me.Bar5.Text = "Shop Name"
        '
        'PanelTree
        '
        Me.PanelTree.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelTree.Controls.Add(Me.treeViewMain)
        Me.PanelTree.Controls.Add(Me.PanelEx1)
        Me.PanelTree.Location = New System.Drawing.Point(3, 28)
        Me.PanelTree.Name = "PanelTree"
        Me.PanelTree.Size = New System.Drawing.Size(303, 520)
        Me.PanelTree.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelTree.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelTree.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelTree.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelTree.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelTree.Style.GradientAngle = 90
        Me.PanelTree.TabIndex = 0
        '
        'treeViewMain
        '
        Me.treeViewMain.AllowDrop = True
        Me.treeViewMain.ContextMenuStrip = Me.ContextMenuStrip1
        Me.treeViewMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeViewMain.FullRowSelect = True
        Me.treeViewMain.HideSelection = False
        Me.treeViewMain.LabelEdit = True
        Me.treeViewMain.Location = New System.Drawing.Point(0, 114)
        Me.treeViewMain.Name = "treeViewMain"
        Me.treeViewMain.Size = New System.Drawing.Size(303, 406)
        Me.treeViewMain.TabIndex = 0
        '
        'PanelDockContainer13
        '
        Me.PanelDockContainer13.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer13.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer13.Name = "PanelDockContainer13"
        Me.PanelDockContainer13.Size = New System.Drawing.Size(303, 520)
        Me.PanelDockContainer13.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer13.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer13.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer13.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer13.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer13.Style.GradientAngle = 90
        Me.PanelDockContainer13.TabIndex = 7
        '
        'PanelDockContainer9
        '
        Me.PanelDockContainer9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer9.Controls.Add(Me.ButtonPreview)
        Me.PanelDockContainer9.Controls.Add(Me.list_log)
        Me.PanelDockContainer9.Controls.Add(Me.Button_Generate)
        Me.PanelDockContainer9.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer9.Name = "PanelDockContainer9"
        Me.PanelDockContainer9.Size = New System.Drawing.Size(303, 520)
        Me.PanelDockContainer9.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer9.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer9.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelDockContainer9.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelDockContainer9.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer9.Style.CornerDiameter = 4
        Me.PanelDockContainer9.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelDockContainer9.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer9.Style.GradientAngle = 90
        Me.PanelDockContainer9.TabIndex = 2
        '
        'ButtonPreview
        '
        Me.ButtonPreview.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonPreview.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonPreview.Enabled = False
        Me.ButtonPreview.Image = Global.LorraVik.My.Resources.Resources.pelradex_icon_orig_yellow48
        Me.ButtonPreview.Location = New System.Drawing.Point(153, 14)
        Me.ButtonPreview.Name = "ButtonPreview"
        Me.ButtonPreview.Size = New System.Drawing.Size(109, 69)
        Me.ButtonPreview.TabIndex = 2
        Me.ButtonPreview.Text = "Preview"
        '
        'list_log
        '
        Me.list_log.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.list_log.Border.Class = "ListViewBorder"
        Me.list_log.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.list_log.FullRowSelect = True
        Me.list_log.Location = New System.Drawing.Point(21, 90)
        Me.list_log.Name = "list_log"
        Me.list_log.OnPanel = False
        Me.list_log.Size = New System.Drawing.Size(264, 413)
        Me.list_log.TabIndex = 1
        Me.list_log.UseCompatibleStateImageBehavior = False
        Me.list_log.UseFrameWork = False
        Me.list_log.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#Log Entryr#"
        Me.ColumnHeader1.Width = 600
        '
        'Button_Generate
        '
        Me.Button_Generate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Generate.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button_Generate.Image = Global.LorraVik.My.Resources.Resources.pelradex_icon_orig_yellow48
        Me.Button_Generate.Location = New System.Drawing.Point(21, 14)
        Me.Button_Generate.Name = "Button_Generate"
        Me.Button_Generate.Size = New System.Drawing.Size(109, 69)
        Me.Button_Generate.TabIndex = 0
        Me.Button_Generate.Text = "Publish"
        '
        'PanelDockContainer10
        '
        Me.PanelDockContainer10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer10.Controls.Add(Me.PictureBox1)
        Me.PanelDockContainer10.Controls.Add(Me.RibbonBar1)
        Me.PanelDockContainer10.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer10.Name = "PanelDockContainer10"
        Me.PanelDockContainer10.Size = New System.Drawing.Size(303, 520)
        Me.PanelDockContainer10.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer10.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer10.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelDockContainer10.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelDockContainer10.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelDockContainer10.Style.CornerDiameter = 4
        Me.PanelDockContainer10.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelDockContainer10.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer10.Style.GradientAngle = 90
        Me.PanelDockContainer10.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(21, 168)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(238, 255)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GalleryContainerThemes})
        Me.RibbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(303, 158)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "Theme Manager"
        '
        '
        '
        Me.RibbonBar1.TitleStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RibbonBar1.TitleStyle.BackColorGradientAngle = 90
        Me.RibbonBar1.TitleStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RibbonBar1.TitleStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonBar1.TitleStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RibbonBar1.TitleStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonBar1.TitleStyle.BorderLeftWidth = 1
        Me.RibbonBar1.TitleStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonBar1.TitleStyle.BorderRightWidth = 1
        Me.RibbonBar1.TitleStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonBar1.TitleStyle.BorderTopWidth = 1
        Me.RibbonBar1.TitleStyle.CornerDiameter = 4
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.RibbonBar1.TitleStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        '
        'GalleryContainerThemes
        '
        '
        '
        '
        Me.GalleryContainerThemes.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GalleryContainerThemes.BackgroundStyle.BackColorGradientAngle = 90
        Me.GalleryContainerThemes.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GalleryContainerThemes.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GalleryContainerThemes.BackgroundStyle.BorderBottomWidth = 1
        Me.GalleryContainerThemes.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GalleryContainerThemes.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GalleryContainerThemes.BackgroundStyle.BorderLeftWidth = 1
        Me.GalleryContainerThemes.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GalleryContainerThemes.BackgroundStyle.BorderRightWidth = 1
        Me.GalleryContainerThemes.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GalleryContainerThemes.BackgroundStyle.BorderTopWidth = 1
        Me.GalleryContainerThemes.BackgroundStyle.Class = "RibbonGalleryContainer"
        Me.GalleryContainerThemes.BackgroundStyle.CornerDiameter = 4
        Me.GalleryContainerThemes.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GalleryContainerThemes.DefaultSize = New System.Drawing.Size(224, 130)
        Me.GalleryContainerThemes.IncrementalSizing = False
        Me.GalleryContainerThemes.ItemSpacing = 5
        Me.GalleryContainerThemes.MinimumSize = New System.Drawing.Size(224, 130)
        Me.GalleryContainerThemes.Name = "GalleryContainerThemes"
        Me.GalleryContainerThemes.StretchGallery = True
        '
        'PanelDockContainer11
        '
        Me.PanelDockContainer11.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer11.Controls.Add(Me.labelRemotePath)
        Me.PanelDockContainer11.Controls.Add(Me.ButtonUpload)
        Me.PanelDockContainer11.Controls.Add(Me.textboxFTPChangePath)
        Me.PanelDockContainer11.Controls.Add(Me.checkFTPPasv)
        Me.PanelDockContainer11.Controls.Add(Me.up_down_ftpPort)
        Me.PanelDockContainer11.Controls.Add(Me.SF4_Label2)
        Me.PanelDockContainer11.Controls.Add(Me.textboxFTPPwd)
        Me.PanelDockContainer11.Controls.Add(Me.SF4_Label1)
        Me.PanelDockContainer11.Controls.Add(Me.textBoxFTPUsername)
        Me.PanelDockContainer11.Controls.Add(Me.LblUserName)
        Me.PanelDockContainer11.Controls.Add(Me.textBoxFTPHostname)
        Me.PanelDockContainer11.Controls.Add(Me.lblHostName)
        Me.PanelDockContainer11.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer11.Name = "PanelDockContainer11"
        Me.PanelDockContainer11.Size = New System.Drawing.Size(303, 520)
        Me.PanelDockContainer11.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer11.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelDockContainer11.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelDockContainer11.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelDockContainer11.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer11.Style.CornerDiameter = 4
        Me.PanelDockContainer11.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.PanelDockContainer11.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer11.Style.GradientAngle = 90
        Me.PanelDockContainer11.TabIndex = 5
        '
        'labelRemotePath
        '
        Me.labelRemotePath.AutoSize = True
        Me.labelRemotePath.BackColor = System.Drawing.Color.Transparent
        Me.labelRemotePath.Location = New System.Drawing.Point(11, 232)
        Me.labelRemotePath.Name = "labelRemotePath"
        Me.labelRemotePath.Size = New System.Drawing.Size(72, 13)
        Me.labelRemotePath.TabIndex = 19
        Me.labelRemotePath.Text = "Remote Path "
        '
        'ButtonUpload
        '
        Me.ButtonUpload.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonUpload.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonUpload.Enabled = False
        Me.ButtonUpload.Location = New System.Drawing.Point(184, 393)
        Me.ButtonUpload.Name = "ButtonUpload"
        Me.ButtonUpload.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUpload.TabIndex = 18
        Me.ButtonUpload.Text = "&Upload"
        '
        'textboxFTPChangePath
        '
        Me.textboxFTPChangePath.Location = New System.Drawing.Point(14, 249)
        Me.textboxFTPChangePath.Multiline = True
        Me.textboxFTPChangePath.Name = "textboxFTPChangePath"
        Me.textboxFTPChangePath.OnPanel = False
        Me.textboxFTPChangePath.Size = New System.Drawing.Size(248, 139)
        Me.textboxFTPChangePath.TabIndex = 17
        '
        'checkFTPPasv
        '
        Me.checkFTPPasv.BackColor = System.Drawing.Color.Transparent
        Me.checkFTPPasv.Checked = True
        Me.checkFTPPasv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkFTPPasv.Location = New System.Drawing.Point(14, 209)
        Me.checkFTPPasv.Name = "checkFTPPasv"
        Me.checkFTPPasv.OnPanel = False
        Me.checkFTPPasv.Size = New System.Drawing.Size(107, 17)
        Me.checkFTPPasv.TabIndex = 16
        Me.checkFTPPasv.Text = "#Passive Mode#"
        Me.checkFTPPasv.UseFrameWork = False
        Me.checkFTPPasv.UseVisualStyleBackColor = False
        '
        'up_down_ftpPort
        '
        Me.up_down_ftpPort.Enabled = False
        Me.up_down_ftpPort.Location = New System.Drawing.Point(14, 186)
        Me.up_down_ftpPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.up_down_ftpPort.Name = "up_down_ftpPort"
        Me.up_down_ftpPort.OnPanel = False
        Me.up_down_ftpPort.Size = New System.Drawing.Size(120, 21)
        Me.up_down_ftpPort.TabIndex = 7
        Me.up_down_ftpPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.up_down_ftpPort.UseFrameWork = False
        Me.up_down_ftpPort.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'SF4_Label2
        '
        Me.SF4_Label2.AutoSize = True
        Me.SF4_Label2.BackColor = System.Drawing.Color.Transparent
        Me.SF4_Label2.Location = New System.Drawing.Point(11, 170)
        Me.SF4_Label2.Name = "SF4_Label2"
        Me.SF4_Label2.Size = New System.Drawing.Size(27, 13)
        Me.SF4_Label2.TabIndex = 6
        Me.SF4_Label2.Text = "Port"
        '
        'textboxFTPPwd
        '
        Me.textboxFTPPwd.Location = New System.Drawing.Point(14, 137)
        Me.textboxFTPPwd.Name = "textboxFTPPwd"
        Me.textboxFTPPwd.OnPanel = False
        Me.textboxFTPPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textboxFTPPwd.Size = New System.Drawing.Size(248, 21)
        Me.textboxFTPPwd.TabIndex = 5
        '
        'SF4_Label1
        '
        Me.SF4_Label1.AutoSize = True
        Me.SF4_Label1.BackColor = System.Drawing.Color.Transparent
        Me.SF4_Label1.Location = New System.Drawing.Point(11, 120)
        Me.SF4_Label1.Name = "SF4_Label1"
        Me.SF4_Label1.Size = New System.Drawing.Size(53, 13)
        Me.SF4_Label1.TabIndex = 4
        Me.SF4_Label1.Text = "Password"
        '
        'textBoxFTPUsername
        '
        Me.textBoxFTPUsername.Location = New System.Drawing.Point(14, 89)
        Me.textBoxFTPUsername.Name = "textBoxFTPUsername"
        Me.textBoxFTPUsername.OnPanel = False
        Me.textBoxFTPUsername.Size = New System.Drawing.Size(248, 21)
        Me.textBoxFTPUsername.TabIndex = 3
        '
        'LblUserName
        '
        Me.LblUserName.AutoSize = True
        Me.LblUserName.BackColor = System.Drawing.Color.Transparent
        Me.LblUserName.Location = New System.Drawing.Point(11, 72)
        Me.LblUserName.Name = "LblUserName"
        Me.LblUserName.Size = New System.Drawing.Size(59, 13)
        Me.LblUserName.TabIndex = 2
        Me.LblUserName.Text = "User Name"
        '
        'textBoxFTPHostname
        '
        Me.textBoxFTPHostname.Location = New System.Drawing.Point(14, 41)
        Me.textBoxFTPHostname.Name = "textBoxFTPHostname"
        Me.textBoxFTPHostname.OnPanel = False
        Me.textBoxFTPHostname.Size = New System.Drawing.Size(248, 21)
        Me.textBoxFTPHostname.TabIndex = 1
        '
        'lblHostName
        '
        Me.lblHostName.AutoSize = True
        Me.lblHostName.BackColor = System.Drawing.Color.Transparent
        Me.lblHostName.Location = New System.Drawing.Point(11, 24)
        Me.lblHostName.Name = "lblHostName"
        Me.lblHostName.Size = New System.Drawing.Size(59, 13)
        Me.lblHostName.TabIndex = 0
        Me.lblHostName.Text = "Host Name"
        '
        'DockContainerItem2
        '
        Me.DockContainerItem2.Control = Me.PanelDockContainer13
        Me.DockContainerItem2.Name = "DockContainerItem2"
        Me.DockContainerItem2.Text = "PlaceHolder"
        Me.DockContainerItem2.Visible = False
        '
        'DockTree
        '
        Me.DockTree.Control = Me.PanelTree
        Me.DockTree.DefaultFloatingSize = New System.Drawing.Size(217, 390)
        Me.DockTree.Name = "DockTree"
        Me.DockTree.Text = "Shop &Items"
        '
        'DockPublish2
        '
        Me.DockPublish2.Control = Me.PanelDockContainer9
        Me.DockPublish2.Name = "DockPublish2"
        Me.DockPublish2.Text = "&Publish"
        '
        'DockTheme
        '
        Me.DockTheme.Control = Me.PanelDockContainer10
        Me.DockTheme.Name = "DockTheme"
        Me.DockTheme.Text = "&Theme"
        '
        'DockFTP
        '
        Me.DockFTP.Control = Me.PanelDockContainer11
        Me.DockFTP.Name = "DockFTP"
        Me.DockFTP.Text = "&FTP"
        '
        'DockSite1
        '
        Me.DockSite1.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite1.Location = New System.Drawing.Point(4, 60)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(0, 551)
        Me.DockSite1.TabIndex = 2
        Me.DockSite1.TabStop = False
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite2.Location = New System.Drawing.Point(1061, 60)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(0, 551)
        Me.DockSite2.TabIndex = 3
        Me.DockSite2.TabStop = False
        '
        'DockSite8
        '
        Me.DockSite8.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite8.Location = New System.Drawing.Point(4, 611)
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.Size = New System.Drawing.Size(1057, 0)
        Me.DockSite8.TabIndex = 9
        Me.DockSite8.TabStop = False
        '
        'DockSite5
        '
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite5.Location = New System.Drawing.Point(4, 60)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(0, 551)
        Me.DockSite5.TabIndex = 6
        Me.DockSite5.TabStop = False
        '
        'DockSite6
        '
        Me.DockSite6.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite6.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite6.Location = New System.Drawing.Point(1061, 60)
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.Size = New System.Drawing.Size(0, 551)
        Me.DockSite6.TabIndex = 7
        Me.DockSite6.TabStop = False
        '
        'DockSite7
        '
        Me.DockSite7.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite7.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite7.Location = New System.Drawing.Point(4, 60)
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.Size = New System.Drawing.Size(1057, 0)
        Me.DockSite7.TabIndex = 8
        Me.DockSite7.TabStop = False
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.DockSite3.Location = New System.Drawing.Point(4, 60)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(1057, 0)
        Me.DockSite3.TabIndex = 4
        Me.DockSite3.TabStop = False
        '
        'PanelDockContainer3
        '
        Me.PanelDockContainer3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer3.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer3.Name = "PanelDockContainer3"
        Me.PanelDockContainer3.Size = New System.Drawing.Size(353, 335)
        Me.PanelDockContainer3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer3.Style.GradientAngle = 90
        Me.PanelDockContainer3.TabIndex = 2
        '
        'PanelDockContainer4
        '
        Me.PanelDockContainer4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer4.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer4.Name = "PanelDockContainer4"
        Me.PanelDockContainer4.Size = New System.Drawing.Size(463, 335)
        Me.PanelDockContainer4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer4.Style.GradientAngle = 90
        Me.PanelDockContainer4.TabIndex = 2
        '
        'PanelDockContainer5
        '
        Me.PanelDockContainer5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer5.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer5.Name = "PanelDockContainer5"
        Me.PanelDockContainer5.Size = New System.Drawing.Size(463, 335)
        Me.PanelDockContainer5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer5.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer5.Style.GradientAngle = 90
        Me.PanelDockContainer5.TabIndex = 3
        '
        'PanelDockContainer6
        '
        Me.PanelDockContainer6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer6.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer6.Name = "PanelDockContainer6"
        Me.PanelDockContainer6.Size = New System.Drawing.Size(463, 335)
        Me.PanelDockContainer6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer6.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer6.Style.GradientAngle = 90
        Me.PanelDockContainer6.TabIndex = 4
        '
        'PanelDockContainer7
        '
        Me.PanelDockContainer7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelDockContainer7.Location = New System.Drawing.Point(3, 28)
        Me.PanelDockContainer7.Name = "PanelDockContainer7"
        Me.PanelDockContainer7.Size = New System.Drawing.Size(463, 335)
        Me.PanelDockContainer7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelDockContainer7.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelDockContainer7.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelDockContainer7.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelDockContainer7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelDockContainer7.Style.GradientAngle = 90
        Me.PanelDockContainer7.TabIndex = 5
        '
        'ShopForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1065, 632)
        Me.Controls.Add(Me.DockSite1)
        Me.Controls.Add(Me.DockSite5)
        Me.Controls.Add(Me.DockSite8)
        Me.Controls.Add(Me.DockSite7)
        Me.Controls.Add(Me.DockSite6)
        Me.Controls.Add(Me.DockSite4)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.DockSite9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShopForm"
        Me.Opacity = 0R
        Me.Text = "ShopForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.RibbonControl1, 0)
        Me.Controls.SetChildIndex(Me.DockSite9, 0)
        Me.Controls.SetChildIndex(Me.DockSite2, 0)
        Me.Controls.SetChildIndex(Me.DockSite3, 0)
        Me.Controls.SetChildIndex(Me.DockSite4, 0)
        Me.Controls.SetChildIndex(Me.DockSite6, 0)
        Me.Controls.SetChildIndex(Me.DockSite7, 0)
        Me.Controls.SetChildIndex(Me.DockSite8, 0)
        Me.Controls.SetChildIndex(Me.DockSite5, 0)
        Me.Controls.SetChildIndex(Me.DockSite1, 0)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelShipping.ResumeLayout(False)
        Me.PanelShipping.PerformLayout()
        Me.group_zone_costs.ResumeLayout(False)
        Me.group_zone_costs.PerformLayout()
        CType(Me.up_down_zone_max_thresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.up_down_zone_min_price, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.up_down_zone_max_price, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_shipping.ResumeLayout(False)
        Me.PanelOptions.ResumeLayout(False)
        Me.PanelLinks.ResumeLayout(False)
        Me.PanelLinks.PerformLayout()
        Me.PanelOrderViewer.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        Me.TreeMenu.ResumeLayout(False)
        Me.DockSite9.ResumeLayout(False)
        CType(Me.Bar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Bar2.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.group_tax.ResumeLayout(False)
        Me.group_metadata.ResumeLayout(False)
        Me.group_metadata.PerformLayout()
        Me.GrpThumbDefault.ResumeLayout(False)
        Me.GrpThumbDefault.PerformLayout()
        CType(Me.up_down_thumbx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.up_down_thumby, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDockContainer14.ResumeLayout(False)
        Me.PanelDockContainer14.PerformLayout()
        Me.GroupBread.ResumeLayout(False)
        Me.GroupBread.PerformLayout()
        Me.grpShopAlertColour.ResumeLayout(False)
        CType(Me.NumMinOrd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Bar5.ResumeLayout(False)
        Me.PanelTree.ResumeLayout(False)
        Me.PanelDockContainer9.ResumeLayout(False)
        Me.PanelDockContainer10.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDockContainer11.ResumeLayout(False)
        Me.PanelDockContainer11.PerformLayout()
        CType(Me.up_down_ftpPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
