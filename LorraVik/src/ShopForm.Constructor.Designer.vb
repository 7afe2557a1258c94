Partial Class ShopForm
    Inherits SF4BaseForm

    Friend WithEvents DockTree As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockSite1 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite2 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite3 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite5 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite6 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite7 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite8 As DevComponents.DotNetBar.DockSite
    Friend WithEvents PanelTree As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelDockContainer4 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockOrderViewer As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer7 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelDockContainer2 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelDockContainer8 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockProduct As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockCategory As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar5 As DevComponents.DotNetBar.Bar
    Friend WithEvents PanelDockContainer9 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockPublish2 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer10 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelDockContainer11 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockTheme As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockFTP As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer12 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem1 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer13 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem2 As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents Button_Generate As DevComponents.DotNetBar.ButtonX
    Friend WithEvents list_log As LorraVik.Controls.SF4_Listview
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonPreview As DevComponents.DotNetBar.ButtonX
    Friend WithEvents textBoxFTPHostname As LorraVik.Controls.SF4_TextBox
    Friend WithEvents lblHostName As SF4_Label
    Friend WithEvents textBoxFTPUsername As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LblUserName As SF4_Label
    Friend WithEvents ButtonUpload As DevComponents.DotNetBar.ButtonX
    Friend WithEvents textboxFTPChangePath As LorraVik.Controls.SF4_TextBox
    Friend WithEvents checkFTPPasv As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents up_down_ftpPort As LorraVik.Controls.SF4_NumericUpDown
    Friend WithEvents SF4_Label2 As SF4_Label
    Friend WithEvents textboxFTPPwd As LorraVik.Controls.SF4_TextBox
    Friend WithEvents SF4_Label1 As SF4_Label
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GalleryContainerThemes As DevComponents.DotNetBar.GalleryContainer
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblShopId As LorraVik.Controls.SF4_Label
    Friend WithEvents txtShopIdPassword As LorraVik.Controls.SF4_TextBox
    Friend WithEvents lblSFIDPASSWORD As LorraVik.Controls.SF4_Label
    Friend WithEvents txtShopId As LorraVik.Controls.SF4_TextBox
    Friend WithEvents ButtonRefresh As LorraVik.Controls.SF4_Button
    Friend WithEvents TreeMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FooterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpandAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewProductToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeNewCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameProductToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMetaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeExpandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeExpandAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents text_keywords As LorraVik.Controls.SF4_TextBox

    Public Sub New()
        currentXmlFile = ""
        CurrentShopName = ""
        CurrentShopPath = ""
        shopDetails = ""
        Sf4firstLoad = True
        infoPages = New System.Collections.ArrayList()
        shopselector = New ShopSelector()
        default_new_product_text = "New Product"
        default_new_category_text = "New Category"
        default_new_info_page_text = "New Info Page"
        _backgroundEditor = New System.ComponentModel.BackgroundWorker()
        HelpShowing = False
        NewHelpForm = Nothing
        InitializeComponent()
    End Sub

    Friend WithEvents LinkUp As LorraVik.Controls.SF4_Button
    Friend WithEvents LinkDown As LorraVik.Controls.SF4_Button
    Friend WithEvents combo_shipping_tax As LorraVik.Controls.SF4_ComboBox
    Friend WithEvents label_zone_max_price As LorraVik.Controls.SF4_Label
    Friend WithEvents radiobyweight As LorraVik.Controls.SF4_RadioButton
End Class
