Imports LorraVik.Controls

Partial Class ProductPanel
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents RibbonPanel1 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel7 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel6 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel5 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel4 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel3 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonPanel2 As DevComponents.DotNetBar.RibbonPanel

    Friend WithEvents ProductMain As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ProductHotSpot1 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ProductHotSpot2 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ProductOptions As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ProductCategories As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ProductImage As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ProductPreview As DevComponents.DotNetBar.RibbonTabItem

    Friend WithEvents LabelStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents up_down_default_qauntity As SF4_NumericUpDown
    Friend WithEvents up_down_price As SF4_NumericUpDown

    Friend WithEvents label_shopkeeper_id As LorraVik.Controls.SF4_Label
    Friend WithEvents label_quantity As LorraVik.Controls.SF4_Label
    Friend WithEvents label_price As LorraVik.Controls.SF4_Label
    Friend WithEvents textName As SF4_TextBox
    Friend WithEvents labelName As LorraVik.Controls.SF4_Label
    Friend WithEvents group_metadata As SF4_GroupBox
    Friend WithEvents text_metatitle As SF4_TextBox
    Friend WithEvents label_metatitle As LorraVik.Controls.SF4_Label
    Friend WithEvents labelDesc As LorraVik.Controls.SF4_Label
    Friend WithEvents textShortDesc As SF4_TextBox
    Friend WithEvents labelShortDesc As LorraVik.Controls.SF4_Label
    Friend WithEvents textShopkeeperID As SF4_TextBox
    Friend WithEvents group_tax As SF4_GroupBox
    Friend WithEvents check_tax_exclude As SF4_CheckBox
    Friend WithEvents label_tax_rate As LorraVik.Controls.SF4_Label
    Friend WithEvents textKeywords As SF4_TextBox
    Friend WithEvents label_keywords As LorraVik.Controls.SF4_Label
    Friend WithEvents text_metadescription As SF4_TextBox
    Friend WithEvents label_metadescription As LorraVik.Controls.SF4_Label
    Friend WithEvents group_shipping As SF4_GroupBox
    Friend WithEvents combo_shipping_weights As SF4_TextBox
    Friend WithEvents up_down_shipping_fixedPrice As SF4_NumericUpDown
    Friend WithEvents label_weight As LorraVik.Controls.SF4_Label
    Friend WithEvents label_price_adjustment As LorraVik.Controls.SF4_Label
    Friend WithEvents check_shipping_apply As SF4_CheckBox
    Friend WithEvents comboTaxItems As SF4_ComboBox
    Friend WithEvents list_categories_source As SF4_Listview
    Friend WithEvents label_available_cats As LorraVik.Controls.SF4_Label
    Friend WithEvents checkExclude As SF4_CheckBox
    Friend WithEvents list_categories_destination As SF4_Listview
    Friend WithEvents columnCategoryDestination As System.Windows.Forms.ColumnHeader
    Friend WithEvents label_selected_cats As LorraVik.Controls.SF4_Label
    Friend WithEvents buttonCategoryRemoveAll As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonCategoryRemove As LorraVik.Controls.SF4_Button
End Class
