' Declares the fields of ShopForm, a form derived from SF4BaseForm. Most fields are WithEvents
' controls grouped into DotNetBar docked panels, holding list views with their column headers,
' buttons, text boxes, numeric spinners, check boxes, radio buttons, a web browser and colour
' pickers. After these come a few plain fields: the current shop's file, name and path, a
' first-load flag, a tree node, an info-page list, two Thread references, dialog instances and
' help-window state. Every reference field is Nothing, and every Boolean is False, until code
' assigns it.
Imports System.IO
Imports PelradexLibrary
Imports System.Threading
Imports System.ComponentModel

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ShopForm
    Inherits LorraVik.SF4BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls. WithEvents is what lets a
    ''' handler use a Handles clause on them, and assigning a new instance to one of these fields
    ''' moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents PanelMain As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents treeViewMain As PelradexLibrary.CustomTreeView
    Friend WithEvents PanelOrderViewer As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelLinks As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelOptions As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelShipping As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents labelNumProdsValue As LorraVik.Controls.SF4_Label
    Friend WithEvents labelNumCatsValue As LorraVik.Controls.SF4_Label
    Friend WithEvents labelNumProducts As LorraVik.Controls.SF4_Label
    Friend WithEvents labelNumCategories As LorraVik.Controls.SF4_Label
    Friend WithEvents labelShopTitle As LorraVik.Controls.SF4_Label
    Friend WithEvents CatDown As LorraVik.Controls.SF4_Button
    Friend WithEvents CatUp As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonAddProduct As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonAddCategory As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonAddInfo As LorraVik.Controls.SF4_Button
    Friend WithEvents text_name As LorraVik.Controls.SF4_TextBox
    Friend WithEvents label_name As LorraVik.Controls.SF4_Label
    Friend WithEvents label_currency As LorraVik.Controls.SF4_Label
    Friend WithEvents group_metadata As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents text_metatitle As LorraVik.Controls.SF4_TextBox
    Friend WithEvents label_metatitle As LorraVik.Controls.SF4_Label
    Friend WithEvents combo_currency As LorraVik.Controls.SF4_ComboBox
    Friend WithEvents group_tax As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents list_tax As LorraVik.Controls.SF4_Listview
    Friend WithEvents column_tax_name As System.Windows.Forms.ColumnHeader
    Friend WithEvents label_keywords As LorraVik.Controls.SF4_Label
    Friend WithEvents text_metadescription As LorraVik.Controls.SF4_TextBox
    Friend WithEvents label_metadescription As LorraVik.Controls.SF4_Label
    Friend WithEvents button_tax_delete As LorraVik.Controls.SF4_Button
    Friend WithEvents button_tax_edit As LorraVik.Controls.SF4_Button
    Friend WithEvents button_tax_add As LorraVik.Controls.SF4_Button
    Friend WithEvents Btn_SetDefaultTax As LorraVik.Controls.SF4_Button
    Friend WithEvents column_tax_value As System.Windows.Forms.ColumnHeader
    Friend WithEvents GrpThumbDefault As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents up_down_thumby As LorraVik.Controls.SF4_NumericUpDown
    Friend WithEvents up_down_thumbx As LorraVik.Controls.SF4_NumericUpDown
    Friend WithEvents Radimageheight As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents RadioimageWidth As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents buttonimagepath As LorraVik.Controls.SF4_Button
    Friend WithEvents txtdefaultimagepath As LorraVik.Controls.SF4_TextBox
    Friend WithEvents lblDefaultImagePath As LorraVik.Controls.SF4_Label
    ''' <summary>
    ''' An ImageList supplies images only to controls whose ImageList property is set to it; indexes
    ''' into it must stay within its Images count.
    ''' </summary>
    Friend WithEvents MainImageList As System.Windows.Forms.ImageList
    Friend WithEvents treeviewlinks As PelradexLibrary.CustomTreeView
    Friend WithEvents listOptions As LorraVik.Controls.SF4_Listview
    Friend WithEvents listOptionItems As LorraVik.Controls.SF4_Listview
    Friend WithEvents columnOptionName As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnOptionValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents buttonOptionItemDelete As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonOptionItemEdit As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonOptionItemAdd As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonOptionDelete As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonOptionEdit As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonOptionAdd As LorraVik.Controls.SF4_Button
    Friend WithEvents list_chosen_links_main_form As LorraVik.Controls.SF4_Listview
    Friend WithEvents columnLinkItemMainForm As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnLinksToMainForm As System.Windows.Forms.ColumnHeader
    Friend WithEvents list_zones As LorraVik.Controls.SF4_Listview
    Friend WithEvents column_zone As System.Windows.Forms.ColumnHeader
    Friend WithEvents column_set_price As System.Windows.Forms.ColumnHeader
    Friend WithEvents button_zone_delete As LorraVik.Controls.SF4_Button
    Friend WithEvents button_zone_edit As LorraVik.Controls.SF4_Button
    Friend WithEvents button_zone_add As LorraVik.Controls.SF4_Button
    ''' <summary>
    ''' WebBrowser must be created and used on a single-threaded apartment thread, so any work from
    ''' the Thread fields below that touches it has to be marshalled back with Invoke.
    ''' </summary>
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents column_percent As System.Windows.Forms.ColumnHeader
    Friend WithEvents column_cart As System.Windows.Forms.ColumnHeader
    Friend WithEvents check_zone_tax_exempt As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents check_zone_enable As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents label_zone_title As LorraVik.Controls.SF4_Label
    Friend WithEvents label_zone_description As LorraVik.Controls.SF4_Label
    Friend WithEvents text_zone_title As LorraVik.Controls.SF4_TextBox
    Friend WithEvents group_shipping As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents text_zone_description As LorraVik.Controls.SF4_TextBox
    Friend WithEvents radioPerCart As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents radioPerItem As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents label_shipping_tax As LorraVik.Controls.SF4_Label
    Friend WithEvents radioPercent As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents group_zone_costs As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents up_down_zone_min_price As LorraVik.Controls.SF4_NumericUpDown
    Friend WithEvents label_zone_min_price As LorraVik.Controls.SF4_Label
    Friend WithEvents up_down_zone_max_price As LorraVik.Controls.SF4_NumericUpDown
    Friend WithEvents buttonLinkDelete As LorraVik.Controls.SF4_Button
    Friend WithEvents buttonLinkAdd As LorraVik.Controls.SF4_Button
    Friend WithEvents label_links_chosen As LorraVik.Controls.SF4_Label
    Friend WithEvents label_links As LorraVik.Controls.SF4_Label
    ''' <summary>
    ''' In DotNetBar, a DockContainerItem displays the PanelDockContainer set as its Control. A Bar
    ''' hosts such items as tabs inside a DockSite, and the DotNetBarManager coordinates those dock
    ''' sites.
    ''' </summary>
    Friend WithEvents PanelDockContainer1 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PaneCategory As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem8 As DevComponents.DotNetBar.DockContainerItem
    ''' <summary>
    ''' SelectedPath on this FolderBrowserDialog reflects the user's choice only after ShowDialog
    ''' returns DialogResult.OK; on Cancel it keeps its previous value.
    ''' </summary>
    Friend WithEvents Folderimagepath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PanelProduct As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockContainerItem7 As DevComponents.DotNetBar.DockContainerItem
    ''' <summary>
    ''' The manager, the two dock sites and Bar2 form the docking frame that holds the Dock*
    ''' container items declared around here.
    ''' </summary>
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents DockSite4 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite9 As DevComponents.DotNetBar.DockSite
    Friend WithEvents Bar2 As DevComponents.DotNetBar.Bar
    Friend WithEvents PanelDockContainer6 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents PanelDockContainer5 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockMain As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockShipping As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockOptions As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents DockLinks As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents PanelDockContainer3 As DevComponents.DotNetBar.PanelDockContainer
    ''' <summary>
    ''' The splice buttons are LorraVik.SF4_Button, a different type from the
    ''' LorraVik.Controls.SF4_Button used for the other buttons on this form.
    ''' </summary>
    Friend WithEvents button_splice_weight As LorraVik.SF4_Button
    Friend WithEvents button_splice_percentage As LorraVik.SF4_Button
    Friend WithEvents button_splice_cart As LorraVik.SF4_Button
    Friend WithEvents button_splice_price As LorraVik.SF4_Button
    Friend WithEvents check_splic_basket As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents check_splic_item As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents radioCartbyweight As LorraVik.Controls.SF4_RadioButton
    ''' <summary>
    ''' This is one of five fields typed LorraVik.SF4_Button, together with the four splice buttons
    ''' above it, while both splice check boxes use the LorraVik.Controls types.
    ''' </summary>
    Friend WithEvents button_splice_Cartweight As LorraVik.SF4_Button
    ''' <summary>
    ''' A ToolStripMenuItem appears only once it is added to the Items of a ToolStrip or
    ''' ContextMenuStrip.
    ''' </summary>
    Friend WithEvents ExcludeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelDockContainer14 As DevComponents.DotNetBar.PanelDockContainer
    Friend WithEvents DockAdvance As DevComponents.DotNetBar.DockContainerItem
    Friend WithEvents GroupBread As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents textHomePage As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LabelHomePageName As LorraVik.Controls.SF4_Label
    Friend WithEvents textBreadSeperator As LorraVik.Controls.SF4_TextBox
    Friend WithEvents LabelBreadSeperator As LorraVik.Controls.SF4_Label
    Friend WithEvents chkUseBread As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents labelEmptyCartPrompt As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelMinOrderPrompt As LorraVik.Controls.SF4_Label
    Friend WithEvents LabelMinOrderValue As LorraVik.Controls.SF4_Label
    Friend WithEvents NumMinOrd As LorraVik.Controls.SF4_NumericUpDown
    Friend WithEvents textEmptyCart As LorraVik.Controls.SF4_TextBox
    Friend WithEvents textMinOrder As LorraVik.Controls.SF4_TextBox
    Friend WithEvents chkTaxExempt As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents chkTaxRow As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents chkDisplayShipping As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents ChkDisplayNotice As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents chkReloadPage As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents chkJumptoCart As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents grpShopAlertColour As LorraVik.Controls.SF4_GroupBox
    ''' <summary>
    ''' RibbonBarColour and the two ColorPickerDropDown items come from DotNetBar, not from the
    ''' LorraVik.Controls wrappers used by most fields.
    ''' </summary>
    Friend WithEvents RibbonBarColour As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ColorPickerDropDown1 As DevComponents.DotNetBar.ColorPickerDropDown
    Friend WithEvents ColorPickerDropDown2 As DevComponents.DotNetBar.ColorPickerDropDown
    Friend WithEvents chkForceThumb As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents labelextrahtml As LorraVik.Controls.SF4_Label
    Friend WithEvents textExtraHtml As LorraVik.Controls.SF4_TextBox
    ''' <summary>
    ''' labelRemotePath is typed LorraVik.SF4_Label, unlike every other label field, which uses
    ''' LorraVik.Controls.SF4_Label.
    ''' </summary>
    Friend WithEvents labelRemotePath As LorraVik.SF4_Label
    Friend WithEvents ButtonLinkExternal As LorraVik.Controls.SF4_Button
    Friend WithEvents up_down_zone_max_thresh As LorraVik.Controls.SF4_NumericUpDown
    Friend WithEvents label_zone_max_thresh As LorraVik.Controls.SF4_Label
    Friend WithEvents txtvoucher As LorraVik.Controls.SF4_TextBox
    Friend WithEvents VoucherLabel As LorraVik.Controls.SF4_Label
    Friend WithEvents ChkUseVoucher As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents SF4_Label3 As LorraVik.Controls.SF4_Label
    Friend WithEvents textExtraMeta As LorraVik.Controls.SF4_TextBox
    Friend WithEvents labelWebAddress As LorraVik.Controls.SF4_Label
    Friend WithEvents textWebAddress As LorraVik.Controls.SF4_TextBox
    ''' <summary>
    ''' Slider_Thumb and LabelExpired are DotNetBar controls declared directly rather than through
    ''' the SF4_ wrapper types.
    ''' </summary>
    Friend WithEvents Slider_Thumb As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents LabelExpired As DevComponents.DotNetBar.LabelX

#Region "Variables" ' some of these could be rationalized

    ''' <summary>
    ''' These three Public fields can be written by any caller without notification, and they stay
    ''' Nothing until set, so readers must handle the Nothing case.
    ''' </summary>
    Public currentXmlFile As String ' file name of current shop
    Public CurrentShopName As String ' name of current shop
    Public CurrentShopPath As String ' path of current shop
    ''' <summary>
    ''' shopDetails is Nothing until assigned; string comparisons against it should allow for that.
    ''' </summary>
    Private shopDetails As String
    ''' <summary>
    ''' Sf4firstLoad starts as False because Boolean fields default to False, so any code relying on
    ''' it being True needs an explicit assignment first.
    ''' </summary>
    Private Sf4firstLoad As Boolean
    ''' <summary>
    ''' A TreeNode belongs to at most one TreeView at a time. After removal, its TreeView property
    ''' becomes Nothing, but this reference keeps the node alive.
    ''' </summary>
    Private productNode As TreeNode
    Private infoform As LorraVik.Dialogs.InfoForm
    ''' <summary>
    ''' ArrayList stores Object, so each element read from infoPages must be cast to its real type.
    ''' The list itself is Nothing until created, so calling Add before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private infoPages As ArrayList

    ''' <summary>
    ''' A Thread object can be started only once; calling Start again raises ThreadStateException,
    ''' so each run needs a new Thread. Code on that thread must use Invoke to touch any control
    ''' declared above.
    ''' </summary>
    Private MyloadShopThread As Thread
    Private shopselector As LorraVik.ShopSelector
#End Region

#Region " New/Delete/Up/Down - Categories/Products/Info Pages "

    ''' <summary>
    ''' Dim at class level declares Private fields; all three Strings share the one As clause and
    ''' begin as Nothing.
    ''' </summary>
    Dim default_new_product_text, default_new_category_text, default_new_info_page_text As String

#End Region

    ''' <summary>
    ''' publishThread follows the same rules as MyloadShopThread: one Start per instance, and UI
    ''' access only through Invoke.
    ''' </summary>
    Private publishThread As Thread

#Region "Links"

    ''' <summary>
    ''' _Editor is Nothing until assigned, so callers must create it before use.
    ''' </summary>
    Private _Editor As SF4FckEditor.FCKExtract
    ''' <summary>
    ''' HelpShowing and NewHelpForm are Public and can therefore fall out of step, for example if
    ''' one is changed without the other; HelpShowing starts False and NewHelpForm starts Nothing.
    ''' </summary>
    Public HelpShowing As Boolean
    Public NewHelpForm As LorraVik.SFHelp

#End Region
End Class
