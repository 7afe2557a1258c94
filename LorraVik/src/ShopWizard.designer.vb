<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShopWizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShopWizard))
        Me.Wizard1 = New DevComponents.DotNetBar.Wizard
        Me.WizardWelcome = New DevComponents.DotNetBar.WizardPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.WizardPage1 = New DevComponents.DotNetBar.WizardPage
        Me.list_previous_shops = New LorraVik.Controls.SF4_Listview
        Me.column_shop_name = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.column_shop_created = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.column_shop_path = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.label_previous_shops = New LorraVik.Controls.SF4_Label
        Me.text_shop_name = New LorraVik.Controls.SF4_TextBox
        Me.label_shop_name = New LorraVik.Controls.SF4_Label
        Me.WizardPage2 = New DevComponents.DotNetBar.WizardPage
        Me.SF4_Button1 = New LorraVik.Controls.SF4_Button
        Me.SF4_Filelocation = New LorraVik.Controls.SF4_TextBox
        Me.SF4_Label1 = New LorraVik.Controls.SF4_Label
        Me.WizardPage3 = New DevComponents.DotNetBar.WizardPage
        Me.group_address = New LorraVik.Controls.SF4_GroupBox
        Me.text_state = New LorraVik.Controls.SF4_TextBox
        Me.SF4_Label2 = New LorraVik.Controls.SF4_Label
        Me.text_postal_code = New LorraVik.Controls.SF4_TextBox
        Me.text_city = New LorraVik.Controls.SF4_TextBox
        Me.text_address2 = New LorraVik.Controls.SF4_TextBox
        Me.text_address1 = New LorraVik.Controls.SF4_TextBox
        Me.label_postal_zip = New LorraVik.Controls.SF4_Label
        Me.label_city = New LorraVik.Controls.SF4_Label
        Me.label_address_2 = New LorraVik.Controls.SF4_Label
        Me.label_address_1 = New LorraVik.Controls.SF4_Label
        Me.group_personal_details = New LorraVik.Controls.SF4_GroupBox
        Me.text_email = New LorraVik.Controls.SF4_TextBox
        Me.text_telephone = New LorraVik.Controls.SF4_TextBox
        Me.text_company_name = New LorraVik.Controls.SF4_TextBox
        Me.text_full_name = New LorraVik.Controls.SF4_TextBox
        Me.label_email = New LorraVik.Controls.SF4_Label
        Me.label_phone = New LorraVik.Controls.SF4_Label
        Me.label_company_name = New LorraVik.Controls.SF4_Label
        Me.label_full_name = New LorraVik.Controls.SF4_Label
        Me.WizardPage6 = New DevComponents.DotNetBar.WizardPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Wizard1.SuspendLayout()
        Me.WizardWelcome.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        Me.WizardPage3.SuspendLayout()
        Me.group_address.SuspendLayout()
        Me.group_personal_details.SuspendLayout()
        Me.WizardPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Wizard1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Wizard1.FinishButtonTabIndex = 3
        '
        '
        '
        Me.Wizard1.FooterStyle.BackColor = System.Drawing.SystemColors.Control
        Me.Wizard1.FooterStyle.BackColorGradientAngle = 90
        Me.Wizard1.FooterStyle.BorderBottomWidth = 1
        Me.Wizard1.FooterStyle.BorderColor = System.Drawing.SystemColors.Control
        Me.Wizard1.FooterStyle.BorderLeftWidth = 1
        Me.Wizard1.FooterStyle.BorderRightWidth = 1
        Me.Wizard1.FooterStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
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
        Me.Wizard1.HeaderStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Wizard1.HeaderStyle.BorderBottomWidth = 1
        Me.Wizard1.HeaderStyle.BorderColor = System.Drawing.SystemColors.Control
        Me.Wizard1.HeaderStyle.BorderLeftWidth = 1
        Me.Wizard1.HeaderStyle.BorderRightWidth = 1
        Me.Wizard1.HeaderStyle.BorderTopWidth = 1
        Me.Wizard1.HeaderStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.Wizard1.HeaderStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.Wizard1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.Wizard1.Location = New System.Drawing.Point(4, 1)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Size = New System.Drawing.Size(668, 419)
        Me.Wizard1.TabIndex = 0
        Me.Wizard1.WizardPages.AddRange(New DevComponents.DotNetBar.WizardPage() {Me.WizardWelcome, Me.WizardPage1, Me.WizardPage2, Me.WizardPage3, Me.WizardPage6})
        '
        'WizardWelcome
        '
        Me.WizardWelcome.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WizardWelcome.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardWelcome.Controls.Add(Me.Label4)
        Me.WizardWelcome.Controls.Add(Me.Label5)
        Me.WizardWelcome.Controls.Add(Me.Label6)
        Me.WizardWelcome.InteriorPage = False
        Me.WizardWelcome.Location = New System.Drawing.Point(0, 0)
        Me.WizardWelcome.Name = "WizardWelcome"
        Me.WizardWelcome.Size = New System.Drawing.Size(668, 373)
        '
        '
        '
        Me.WizardWelcome.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.WizardWelcome.Style.BackgroundImage = CType(resources.GetObject("WizardWelcome.Style.BackgroundImage"), System.Drawing.Image)
        Me.WizardWelcome.Style.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.TopLeft
        Me.WizardWelcome.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.Label4.Location = New System.Drawing.Point(210, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(444, 66)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "#Welcome to Pelradex Shop creation#"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(210, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(443, 241)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(210, 350)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "To continue, click Next."
        '
        'WizardPage1
        '
        Me.WizardPage1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WizardPage1.AntiAlias = False
        Me.WizardPage1.CanvasColor = System.Drawing.Color.Transparent
        Me.WizardPage1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardPage1.Controls.Add(Me.list_previous_shops)
        Me.WizardPage1.Controls.Add(Me.label_previous_shops)
        Me.WizardPage1.Controls.Add(Me.text_shop_name)
        Me.WizardPage1.Controls.Add(Me.label_shop_name)
        Me.WizardPage1.Location = New System.Drawing.Point(7, 72)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.PageDescription = "#Enter a name for your shop#"
        Me.WizardPage1.PageHeaderImage = CType(resources.GetObject("WizardPage1.PageHeaderImage"), System.Drawing.Image)
        Me.WizardPage1.PageTitle = "#Initial Shop Details#"
        Me.WizardPage1.Size = New System.Drawing.Size(654, 289)
        Me.WizardPage1.TabIndex = 8
        '
        'list_previous_shops
        '
        Me.list_previous_shops.Border.Class = "ListViewBorder"
        Me.list_previous_shops.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.column_shop_name, Me.column_shop_created, Me.column_shop_path})
        Me.list_previous_shops.Enabled = False
        Me.list_previous_shops.Location = New System.Drawing.Point(66, 84)
        Me.list_previous_shops.Name = "list_previous_shops"
        Me.list_previous_shops.OnPanel = True
        Me.list_previous_shops.Size = New System.Drawing.Size(473, 153)
        Me.list_previous_shops.TabIndex = 3
        Me.list_previous_shops.UseCompatibleStateImageBehavior = False
        Me.list_previous_shops.UseFrameWork = False
        Me.list_previous_shops.View = System.Windows.Forms.View.Details
        '
        'column_shop_name
        '
        Me.column_shop_name.Text = "#Shop Name#"
        Me.column_shop_name.Width = 134
        '
        'column_shop_created
        '
        Me.column_shop_created.Text = "#Created On#"
        Me.column_shop_created.Width = 105
        '
        'column_shop_path
        '
        Me.column_shop_path.Text = "#Shop Path#"
        Me.column_shop_path.Width = 230
        '
        'label_previous_shops
        '
        Me.label_previous_shops.AutoSize = True
        Me.label_previous_shops.Location = New System.Drawing.Point(63, 67)
        Me.label_previous_shops.Name = "label_previous_shops"
        Me.label_previous_shops.Size = New System.Drawing.Size(88, 13)
        Me.label_previous_shops.TabIndex = 2
        Me.label_previous_shops.Text = "#Current Shops#"
        '
        'text_shop_name
        '
        Me.text_shop_name.Location = New System.Drawing.Point(251, 22)
        Me.text_shop_name.Name = "text_shop_name"
        Me.text_shop_name.OnPanel = True
        Me.text_shop_name.Size = New System.Drawing.Size(288, 20)
        Me.SuperTooltip1.SetSuperTooltip(Me.text_shop_name, New DevComponents.DotNetBar.SuperTooltipInfo("", "", "#A shop name cannot contain the character "". You can also change your shop name" & _
                    " at any time.#", CType(resources.GetObject("text_shop_name.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon))
        Me.text_shop_name.TabIndex = 1
        '
        'label_shop_name
        '
        Me.label_shop_name.AutoSize = True
        Me.label_shop_name.Location = New System.Drawing.Point(60, 25)
        Me.label_shop_name.Name = "label_shop_name"
        Me.label_shop_name.Size = New System.Drawing.Size(121, 13)
        Me.label_shop_name.TabIndex = 0
        Me.label_shop_name.Text = "#A name for your shop#"
        '
        'WizardPage2
        '
        Me.WizardPage2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WizardPage2.AntiAlias = False
        Me.WizardPage2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardPage2.Controls.Add(Me.SF4_Button1)
        Me.WizardPage2.Controls.Add(Me.SF4_Filelocation)
        Me.WizardPage2.Controls.Add(Me.SF4_Label1)
        Me.WizardPage2.Location = New System.Drawing.Point(7, 72)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.PageDescription = "#You can keep the shop folder and files anywhere you like. Pelradex does provi" & _
            "de a folder for this purpose but you can choose to put the folder anywhere you c" & _
            "hoose#"
        Me.WizardPage2.PageHeaderImage = CType(resources.GetObject("WizardPage2.PageHeaderImage"), System.Drawing.Image)
        Me.WizardPage2.PageTitle = "#Shop Folder Location#"
        Me.WizardPage2.Size = New System.Drawing.Size(654, 289)
        Me.WizardPage2.TabIndex = 9
        '
        'SF4_Button1
        '
        Me.SF4_Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.SF4_Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.SF4_Button1.Location = New System.Drawing.Point(568, 42)
        Me.SF4_Button1.Name = "SF4_Button1"
        Me.SF4_Button1.OnPanel = False
        Me.SF4_Button1.Size = New System.Drawing.Size(23, 20)
        Me.SF4_Button1.TabIndex = 2
        Me.SF4_Button1.text = "..."
        Me.SF4_Button1.text = "..."
        '
        'SF4_Filelocation
        '
        Me.SF4_Filelocation.Enabled = False
        Me.SF4_Filelocation.Location = New System.Drawing.Point(63, 42)
        Me.SF4_Filelocation.Name = "SF4_Filelocation"
        Me.SF4_Filelocation.OnPanel = True
        Me.SF4_Filelocation.Size = New System.Drawing.Size(505, 20)
        Me.SuperTooltip1.SetSuperTooltip(Me.SF4_Filelocation, New DevComponents.DotNetBar.SuperTooltipInfo("Shop Path", "", "Press on the '...' Button to select a folder.", CType(resources.GetObject("SF4_Filelocation.SuperTooltip"), System.Drawing.Image), Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, True, New System.Drawing.Size(170, 92)))
        Me.SF4_Filelocation.TabIndex = 1
        '
        'SF4_Label1
        '
        Me.SF4_Label1.AutoSize = True
        Me.SF4_Label1.Location = New System.Drawing.Point(60, 25)
        Me.SF4_Label1.Name = "SF4_Label1"
        Me.SF4_Label1.Size = New System.Drawing.Size(162, 13)
        Me.SF4_Label1.TabIndex = 0
        Me.SF4_Label1.Text = "#Shop will be created at path : #"
        '
        'WizardPage3
        '
        Me.WizardPage3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WizardPage3.AntiAlias = False
        Me.WizardPage3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardPage3.Controls.Add(Me.group_address)
        Me.WizardPage3.Controls.Add(Me.group_personal_details)
        Me.WizardPage3.Location = New System.Drawing.Point(7, 72)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.PageDescription = "#These details are only ever held in the secure part of the site.    All infor" & _
            "mation on this page is kept confidential#"
        Me.WizardPage3.PageHeaderImage = CType(resources.GetObject("WizardPage3.PageHeaderImage"), System.Drawing.Image)
        Me.WizardPage3.PageTitle = "#Personal Details#"
        Me.WizardPage3.Size = New System.Drawing.Size(654, 289)
        Me.WizardPage3.TabIndex = 10
        '
        'group_address
        '
        Me.group_address.BackColor = System.Drawing.Color.Transparent
        Me.group_address.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_address.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_address.Controls.Add(Me.text_state)
        Me.group_address.Controls.Add(Me.SF4_Label2)
        Me.group_address.Controls.Add(Me.text_postal_code)
        Me.group_address.Controls.Add(Me.text_city)
        Me.group_address.Controls.Add(Me.text_address2)
        Me.group_address.Controls.Add(Me.text_address1)
        Me.group_address.Controls.Add(Me.label_postal_zip)
        Me.group_address.Controls.Add(Me.label_city)
        Me.group_address.Controls.Add(Me.label_address_2)
        Me.group_address.Controls.Add(Me.label_address_1)
        Me.group_address.IsShadowEnabled = True
        Me.group_address.Location = New System.Drawing.Point(83, 143)
        Me.group_address.Name = "group_address"
        Me.group_address.Size = New System.Drawing.Size(488, 136)
        Me.group_address.TabIndex = 1
        Me.group_address.TabStop = False
        Me.group_address.Text = "#Address Details#"
        '
        'text_state
        '
        Me.text_state.Location = New System.Drawing.Point(344, 64)
        Me.text_state.Name = "text_state"
        Me.text_state.OnPanel = True
        Me.text_state.Size = New System.Drawing.Size(136, 20)
        Me.text_state.TabIndex = 7
        '
        'SF4_Label2
        '
        Me.SF4_Label2.Location = New System.Drawing.Point(264, 68)
        Me.SF4_Label2.Name = "SF4_Label2"
        Me.SF4_Label2.Size = New System.Drawing.Size(58, 37)
        Me.SF4_Label2.TabIndex = 8
        Me.SF4_Label2.Text = "#State / Country#"
        '
        'text_postal_code
        '
        Me.text_postal_code.Location = New System.Drawing.Point(120, 89)
        Me.text_postal_code.Name = "text_postal_code"
        Me.text_postal_code.OnPanel = True
        Me.text_postal_code.Size = New System.Drawing.Size(136, 20)
        Me.text_postal_code.TabIndex = 8
        '
        'text_city
        '
        Me.text_city.Location = New System.Drawing.Point(120, 65)
        Me.text_city.Name = "text_city"
        Me.text_city.OnPanel = True
        Me.text_city.Size = New System.Drawing.Size(136, 20)
        Me.text_city.TabIndex = 6
        '
        'text_address2
        '
        Me.text_address2.Location = New System.Drawing.Point(120, 41)
        Me.text_address2.Name = "text_address2"
        Me.text_address2.OnPanel = True
        Me.text_address2.Size = New System.Drawing.Size(360, 20)
        Me.text_address2.TabIndex = 5
        '
        'text_address1
        '
        Me.text_address1.Location = New System.Drawing.Point(120, 16)
        Me.text_address1.Name = "text_address1"
        Me.text_address1.OnPanel = True
        Me.text_address1.Size = New System.Drawing.Size(360, 20)
        Me.text_address1.TabIndex = 4
        '
        'label_postal_zip
        '
        Me.label_postal_zip.AutoSize = True
        Me.label_postal_zip.Location = New System.Drawing.Point(8, 92)
        Me.label_postal_zip.Name = "label_postal_zip"
        Me.label_postal_zip.Size = New System.Drawing.Size(98, 13)
        Me.label_postal_zip.TabIndex = 3
        Me.label_postal_zip.Text = "#Zip/Postal Code#"
        '
        'label_city
        '
        Me.label_city.AutoSize = True
        Me.label_city.Location = New System.Drawing.Point(8, 68)
        Me.label_city.Name = "label_city"
        Me.label_city.Size = New System.Drawing.Size(70, 13)
        Me.label_city.TabIndex = 2
        Me.label_city.Text = "#City/Town#"
        '
        'label_address_2
        '
        Me.label_address_2.AutoSize = True
        Me.label_address_2.Location = New System.Drawing.Point(8, 44)
        Me.label_address_2.Name = "label_address_2"
        Me.label_address_2.Size = New System.Drawing.Size(81, 13)
        Me.label_address_2.TabIndex = 1
        Me.label_address_2.Text = "#Second Line#"
        '
        'label_address_1
        '
        Me.label_address_1.AutoSize = True
        Me.label_address_1.Location = New System.Drawing.Point(8, 20)
        Me.label_address_1.Name = "label_address_1"
        Me.label_address_1.Size = New System.Drawing.Size(63, 13)
        Me.label_address_1.TabIndex = 0
        Me.label_address_1.Text = "#First Line#"
        '
        'group_personal_details
        '
        Me.group_personal_details.BackColor = System.Drawing.Color.Transparent
        Me.group_personal_details.CanvasColor = System.Drawing.SystemColors.Control
        Me.group_personal_details.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.group_personal_details.Controls.Add(Me.text_email)
        Me.group_personal_details.Controls.Add(Me.text_telephone)
        Me.group_personal_details.Controls.Add(Me.text_company_name)
        Me.group_personal_details.Controls.Add(Me.text_full_name)
        Me.group_personal_details.Controls.Add(Me.label_email)
        Me.group_personal_details.Controls.Add(Me.label_phone)
        Me.group_personal_details.Controls.Add(Me.label_company_name)
        Me.group_personal_details.Controls.Add(Me.label_full_name)
        Me.group_personal_details.IsShadowEnabled = True
        Me.group_personal_details.Location = New System.Drawing.Point(83, 3)
        Me.group_personal_details.Name = "group_personal_details"
        Me.group_personal_details.Size = New System.Drawing.Size(488, 134)
        Me.group_personal_details.TabIndex = 0
        Me.group_personal_details.TabStop = False
        Me.group_personal_details.Text = "#Personal Details#"
        '
        'text_email
        '
        Me.text_email.Location = New System.Drawing.Point(120, 89)
        Me.text_email.Name = "text_email"
        Me.text_email.OnPanel = True
        Me.text_email.Size = New System.Drawing.Size(200, 20)
        Me.text_email.TabIndex = 7
        '
        'text_telephone
        '
        Me.text_telephone.Location = New System.Drawing.Point(120, 65)
        Me.text_telephone.Name = "text_telephone"
        Me.text_telephone.OnPanel = True
        Me.text_telephone.Size = New System.Drawing.Size(200, 20)
        Me.text_telephone.TabIndex = 6
        '
        'text_company_name
        '
        Me.text_company_name.Location = New System.Drawing.Point(120, 41)
        Me.text_company_name.Name = "text_company_name"
        Me.text_company_name.OnPanel = True
        Me.text_company_name.Size = New System.Drawing.Size(360, 20)
        Me.text_company_name.TabIndex = 5
        '
        'text_full_name
        '
        Me.text_full_name.Location = New System.Drawing.Point(120, 16)
        Me.text_full_name.Name = "text_full_name"
        Me.text_full_name.OnPanel = True
        Me.text_full_name.Size = New System.Drawing.Size(360, 20)
        Me.text_full_name.TabIndex = 4
        '
        'label_email
        '
        Me.label_email.AutoSize = True
        Me.label_email.Location = New System.Drawing.Point(8, 92)
        Me.label_email.Name = "label_email"
        Me.label_email.Size = New System.Drawing.Size(44, 13)
        Me.label_email.TabIndex = 3
        Me.label_email.Text = "#Emai#"
        '
        'label_phone
        '
        Me.label_phone.AutoSize = True
        Me.label_phone.Location = New System.Drawing.Point(8, 68)
        Me.label_phone.Name = "label_phone"
        Me.label_phone.Size = New System.Drawing.Size(72, 13)
        Me.label_phone.TabIndex = 2
        Me.label_phone.Text = "#Telephone#"
        '
        'label_company_name
        '
        Me.label_company_name.AutoSize = True
        Me.label_company_name.Location = New System.Drawing.Point(8, 44)
        Me.label_company_name.Name = "label_company_name"
        Me.label_company_name.Size = New System.Drawing.Size(96, 13)
        Me.label_company_name.TabIndex = 1
        Me.label_company_name.Text = "#Company Name#"
        '
        'label_full_name
        '
        Me.label_full_name.AutoSize = True
        Me.label_full_name.Location = New System.Drawing.Point(8, 20)
        Me.label_full_name.Name = "label_full_name"
        Me.label_full_name.Size = New System.Drawing.Size(71, 13)
        Me.label_full_name.TabIndex = 0
        Me.label_full_name.Text = "#First Name#"
        '
        'WizardPage6
        '
        Me.WizardPage6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WizardPage6.AntiAlias = False
        Me.WizardPage6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.WizardPage6.Controls.Add(Me.Label1)
        Me.WizardPage6.InteriorPage = False
        Me.WizardPage6.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage6.Name = "WizardPage6"
        Me.WizardPage6.Size = New System.Drawing.Size(668, 373)
        '
        '
        '
        Me.WizardPage6.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.WizardPage6.Style.BackgroundImage = CType(resources.GetObject("WizardPage6.Style.BackgroundImage"), System.Drawing.Image)
        Me.WizardPage6.Style.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.TopLeft
        Me.WizardPage6.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(216, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(393, 263)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SuperTooltip1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.SuperTooltip1.ShowTooltipImmediately = True
        '
        'ShopWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 425)
        Me.ControlBox = False
        Me.Controls.Add(Me.Wizard1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShopWizard"
        Me.Text = "Shop Wizard..."
        Me.Wizard1.ResumeLayout(False)
        Me.WizardWelcome.ResumeLayout(False)
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        Me.WizardPage2.ResumeLayout(False)
        Me.WizardPage2.PerformLayout()
        Me.WizardPage3.ResumeLayout(False)
        Me.group_address.ResumeLayout(False)
        Me.group_address.PerformLayout()
        Me.group_personal_details.ResumeLayout(False)
        Me.group_personal_details.PerformLayout()
        Me.WizardPage6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard1 As DevComponents.DotNetBar.Wizard
    Friend WithEvents WizardPage1 As DevComponents.DotNetBar.WizardPage
    Friend WithEvents WizardPage2 As DevComponents.DotNetBar.WizardPage
    Friend WithEvents WizardPage3 As DevComponents.DotNetBar.WizardPage
    Friend WithEvents WizardPage6 As DevComponents.DotNetBar.WizardPage
    Friend WithEvents label_previous_shops As LorraVik.Controls.SF4_Label
    Friend WithEvents text_shop_name As LorraVik.Controls.SF4_TextBox
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents label_shop_name As LorraVik.Controls.SF4_Label
    Friend WithEvents list_previous_shops As LorraVik.Controls.SF4_Listview
    Friend WithEvents column_shop_name As System.Windows.Forms.ColumnHeader
    Friend WithEvents column_shop_created As System.Windows.Forms.ColumnHeader
    Friend WithEvents column_shop_path As System.Windows.Forms.ColumnHeader
    Friend WithEvents SF4_Label1 As LorraVik.Controls.SF4_Label
    Friend WithEvents SF4_Button1 As LorraVik.Controls.SF4_Button
    Friend WithEvents SF4_Filelocation As LorraVik.Controls.SF4_TextBox
    Friend WithEvents group_personal_details As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents label_email As LorraVik.Controls.SF4_Label
    Friend WithEvents label_phone As LorraVik.Controls.SF4_Label
    Friend WithEvents label_company_name As LorraVik.Controls.SF4_Label
    Friend WithEvents label_full_name As LorraVik.Controls.SF4_Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents text_email As LorraVik.Controls.SF4_TextBox
    Friend WithEvents text_telephone As LorraVik.Controls.SF4_TextBox
    Friend WithEvents text_company_name As LorraVik.Controls.SF4_TextBox
    Friend WithEvents text_full_name As LorraVik.Controls.SF4_TextBox
    Friend WithEvents group_address As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents text_state As LorraVik.Controls.SF4_TextBox
    Friend WithEvents SF4_Label2 As LorraVik.Controls.SF4_Label
    Friend WithEvents text_postal_code As LorraVik.Controls.SF4_TextBox
    Friend WithEvents text_city As LorraVik.Controls.SF4_TextBox
    Friend WithEvents text_address2 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents text_address1 As LorraVik.Controls.SF4_TextBox
    Friend WithEvents label_postal_zip As LorraVik.Controls.SF4_Label
    Friend WithEvents label_city As LorraVik.Controls.SF4_Label
    Friend WithEvents label_address_2 As LorraVik.Controls.SF4_Label
    Friend WithEvents label_address_1 As LorraVik.Controls.SF4_Label
    Friend WithEvents WizardWelcome As DevComponents.DotNetBar.WizardPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
