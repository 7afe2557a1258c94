<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShopSelector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShopSelector))
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.checkRestoreShop = New DevComponents.DotNetBar.CheckBoxItem
        Me.checkExpandShop = New DevComponents.DotNetBar.CheckBoxItem
        Me.buttonOpen = New DevComponents.DotNetBar.ButtonItem
        Me.buttonEdit = New DevComponents.DotNetBar.ButtonItem
        Me.buttonDelete = New DevComponents.DotNetBar.ButtonItem
        Me.buttonCreate = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonCreateCSV = New DevComponents.DotNetBar.ButtonItem
        Me.BtnDropShop = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonFromArchive = New DevComponents.DotNetBar.ButtonItem
        Me.buttonClose = New DevComponents.DotNetBar.ButtonItem
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.OFDXLS = New System.Windows.Forms.OpenFileDialog
        Me.listViewSelection = New LorraVik.Controls.SF4_Listview
        Me.RibbonControl1 = New DevComponents.DotNetBar.RibbonControl
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonNew2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonNewFromCSV = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonOpen2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonEdit2 = New DevComponents.DotNetBar.ButtonItem
        Me.buttonDelete2 = New DevComponents.DotNetBar.ButtonItem
        Me.checkRestoreShop2 = New DevComponents.DotNetBar.CheckBoxItem
        Me.checkExpandShop2 = New DevComponents.DotNetBar.CheckBoxItem
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem
        Me.QatCustomizeItem1 = New DevComponents.DotNetBar.QatCustomizeItem
        Me.LargeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OFDSF4 = New System.Windows.Forms.OpenFileDialog
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bar1
        '
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.checkRestoreShop, Me.checkExpandShop, Me.buttonOpen, Me.buttonEdit, Me.buttonDelete, Me.buttonCreate, Me.buttonClose})
        Me.Bar1.Location = New System.Drawing.Point(4, 356)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(721, 27)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'checkRestoreShop
        '
        Me.checkRestoreShop.Name = "checkRestoreShop"
        Me.checkRestoreShop.Text = "#Open shop automatically on load#"
        '
        'checkExpandShop
        '
        Me.checkExpandShop.Name = "checkExpandShop"
        Me.checkExpandShop.Stretch = True
        Me.checkExpandShop.Text = "#Expand shop on open#"
        '
        'buttonOpen
        '
        Me.buttonOpen.FixedSize = New System.Drawing.Size(72, 24)
        Me.buttonOpen.ImagePaddingHorizontal = 8
        Me.buttonOpen.Name = "buttonOpen"
        Me.buttonOpen.Text = "#Open#"
        '
        'buttonEdit
        '
        Me.buttonEdit.FixedSize = New System.Drawing.Size(72, 24)
        Me.buttonEdit.ImagePaddingHorizontal = 8
        Me.buttonEdit.Name = "buttonEdit"
        Me.buttonEdit.Text = "#Edit#"
        '
        'buttonDelete
        '
        Me.buttonDelete.FixedSize = New System.Drawing.Size(72, 24)
        Me.buttonDelete.ImagePaddingHorizontal = 8
        Me.buttonDelete.Name = "buttonDelete"
        Me.buttonDelete.Text = "#Delete#"
        '
        'buttonCreate
        '
        Me.buttonCreate.FixedSize = New System.Drawing.Size(72, 24)
        Me.buttonCreate.ImagePaddingHorizontal = 8
        Me.buttonCreate.Name = "buttonCreate"
        Me.buttonCreate.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonCreateCSV, Me.BtnDropShop, Me.ButtonFromArchive})
        Me.buttonCreate.Text = "#Create#"
        '
        'ButtonCreateCSV
        '
        Me.ButtonCreateCSV.ImagePaddingHorizontal = 8
        Me.ButtonCreateCSV.Name = "ButtonCreateCSV"
        Me.ButtonCreateCSV.Text = "Create From CSV"
        '
        'BtnDropShop
        '
        Me.BtnDropShop.ImagePaddingHorizontal = 8
        Me.BtnDropShop.Name = "BtnDropShop"
        Me.BtnDropShop.Text = "DropShop"
        '
        'ButtonFromArchive
        '
        Me.ButtonFromArchive.ImagePaddingHorizontal = 8
        Me.ButtonFromArchive.Name = "ButtonFromArchive"
        Me.ButtonFromArchive.Text = "From Archive"
        '
        'buttonClose
        '
        Me.buttonClose.FixedSize = New System.Drawing.Size(72, 24)
        Me.buttonClose.ImagePaddingHorizontal = 8
        Me.buttonClose.Name = "buttonClose"
        Me.buttonClose.Text = "#Close#"
        '
        'OFD
        '
        Me.OFD.Filter = "CSV Files|*.csv|Text Files|*.txt|All Files|*.*"
        '
        'OFDXLS
        '
        Me.OFDXLS.Filter = "Excel Files|*.xls|All Files|*.*"
        '
        'listViewSelection
        '
        Me.listViewSelection.Border.Class = "ListViewBorder"
        Me.listViewSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listViewSelection.Location = New System.Drawing.Point(4, 62)
        Me.listViewSelection.MultiSelect = False
        Me.listViewSelection.Name = "listViewSelection"
        Me.listViewSelection.OnPanel = False
        Me.listViewSelection.Size = New System.Drawing.Size(721, 294)
        Me.listViewSelection.TabIndex = 0
        Me.listViewSelection.TileSize = New System.Drawing.Size(36, 36)
        Me.listViewSelection.UseCompatibleStateImageBehavior = False
        Me.listViewSelection.UseFrameWork = False
        '
        'RibbonControl1
        '
        Me.RibbonControl1.CaptionVisible = True
        Me.RibbonControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1})
        Me.RibbonControl1.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.RibbonControl1.Location = New System.Drawing.Point(4, 1)
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.RibbonControl1.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Office2007StartButton1, Me.QatCustomizeItem1})
        Me.RibbonControl1.Size = New System.Drawing.Size(721, 61)
        Me.RibbonControl1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonControl1.TabGroupHeight = 14
        Me.RibbonControl1.TabIndex = 2
        Me.RibbonControl1.Text = "RibbonControl1"
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "V4.1"
        '
        'Office2007StartButton1
        '
        Me.Office2007StartButton1.AutoExpandOnClick = True
        Me.Office2007StartButton1.CanCustomize = False
        Me.Office2007StartButton1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.Office2007StartButton1.Image = My.Resources.Resources.Basket48
        Me.Office2007StartButton1.ImagePaddingHorizontal = 2
        Me.Office2007StartButton1.ImagePaddingVertical = 2
        Me.Office2007StartButton1.Name = "Office2007StartButton1"
        Me.Office2007StartButton1.ShowSubItems = False
        Me.Office2007StartButton1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.Office2007StartButton1.Text = "&File"
        '
        'ItemContainer1
        '
        '
        '
        '
        Me.ItemContainer1.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2, Me.ItemContainer5})
        '
        'ItemContainer2
        '
        '
        '
        '
        Me.ItemContainer2.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.ItemContainer2.ItemSpacing = 0
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3})
        '
        'ItemContainer3
        '
        '
        '
        '
        Me.ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonNew2, Me.ButtonNewFromCSV, Me.ButtonOpen2, Me.ButtonEdit2, Me.buttonDelete2, Me.checkRestoreShop2, Me.checkExpandShop2})
        '
        'ButtonNew2
        '
        Me.ButtonNew2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonNew2.Image = My.Resources.Resources.newshop48_blank
        Me.ButtonNew2.ImagePaddingHorizontal = 8
        Me.ButtonNew2.Name = "ButtonNew2"
        Me.ButtonNew2.SubItemsExpandWidth = 24
        Me.ButtonNew2.Text = "&New"
        '
        'ButtonNewFromCSV
        '
        Me.ButtonNewFromCSV.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonNewFromCSV.Image = My.Resources.Resources.newshop48_blank_csv
        Me.ButtonNewFromCSV.ImagePaddingHorizontal = 8
        Me.ButtonNewFromCSV.Name = "ButtonNewFromCSV"
        Me.ButtonNewFromCSV.Text = "New (&from CSV)"
        '
        'ButtonOpen2
        '
        Me.ButtonOpen2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonOpen2.Image = My.Resources.Resources.newshop48_tick
        Me.ButtonOpen2.ImagePaddingHorizontal = 8
        Me.ButtonOpen2.Name = "ButtonOpen2"
        Me.ButtonOpen2.SubItemsExpandWidth = 24
        Me.ButtonOpen2.Text = "&Open..."
        '
        'ButtonEdit2
        '
        Me.ButtonEdit2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonEdit2.Image = CType(resources.GetObject("ButtonEdit2.Image"), System.Drawing.Image)
        Me.ButtonEdit2.ImagePaddingHorizontal = 8
        Me.ButtonEdit2.Name = "ButtonEdit2"
        Me.ButtonEdit2.SubItemsExpandWidth = 24
        Me.ButtonEdit2.Text = "&Edit"
        '
        'buttonDelete2
        '
        Me.buttonDelete2.BeginGroup = True
        Me.buttonDelete2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.buttonDelete2.Image = My.Resources.Resources.newshop48_delete
        Me.buttonDelete2.ImagePaddingHorizontal = 8
        Me.buttonDelete2.Name = "buttonDelete2"
        Me.buttonDelete2.SubItemsExpandWidth = 24
        Me.buttonDelete2.Text = "&Delete"
        '
        'checkRestoreShop2
        '
        Me.checkRestoreShop2.Name = "checkRestoreShop2"
        Me.checkRestoreShop2.Text = "#Open shop automatically on load#"
        '
        'checkExpandShop2
        '
        Me.checkExpandShop2.Name = "checkExpandShop2"
        Me.checkExpandShop2.Text = "#Expand shop on open#"
        '
        'ItemContainer5
        '
        '
        '
        '
        Me.ItemContainer5.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.ItemContainer5.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.ItemContainer5.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem13})
        '
        'ButtonItem13
        '
        Me.ButtonItem13.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem13.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonItem13.Image = My.Resources.Resources.cross_red24
        Me.ButtonItem13.ImagePaddingHorizontal = 8
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.SubItemsExpandWidth = 24
        Me.ButtonItem13.Text = "E&xit"
        '
        'QatCustomizeItem1
        '
        Me.QatCustomizeItem1.Name = "QatCustomizeItem1"
        '
        'LargeImageList
        '
        Me.LargeImageList.ImageStream = CType(resources.GetObject("LargeImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.LargeImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.LargeImageList.Images.SetKeyName(0, "pelradex_icon-orig-yellow48.png")
        '
        'OFDSF4
        '
        Me.OFDSF4.Filter = "Archive Files|*.SF4"
        '
        'ShopSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 385)
        Me.ControlBox = False
        Me.Controls.Add(Me.listViewSelection)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.Bar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShopSelector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "#Shops#"
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents listViewSelection As LorraVik.Controls.SF4_Listview
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents buttonOpen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonEdit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonCreate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonCreateCSV As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents checkRestoreShop As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents checkExpandShop As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OFDXLS As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RibbonControl1 As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents QatCustomizeItem1 As DevComponents.DotNetBar.QatCustomizeItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents Office2007StartButton1 As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonNew2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonOpen2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonEdit2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonDelete2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents checkRestoreShop2 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents checkExpandShop2 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonNewFromCSV As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BtnDropShop As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LargeImageList As System.Windows.Forms.ImageList
    Friend WithEvents ButtonFromArchive As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OFDSF4 As System.Windows.Forms.OpenFileDialog

End Class
