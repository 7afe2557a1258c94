<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PublishForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PublishForm))
        Me.ImageListFiles = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RibbonControl1 = New DevComponents.DotNetBar.RibbonControl()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonQatLocalRefresh = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonQatConnect = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonQATUpload = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem()
        Me.QatCustomizeItem1 = New DevComponents.DotNetBar.QatCustomizeItem()
        Me.RibbonBar1 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonRefresh = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_up_local = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonBar2 = New DevComponents.DotNetBar.RibbonBar()
        Me.ButtonConnect = New DevComponents.DotNetBar.ButtonItem()
        Me.Buttonupload = New DevComponents.DotNetBar.ButtonItem()
        Me.list_view_local = New LorraVik.Controls.SF4_Listview()
        Me.column_local_filename = New System.Windows.Forms.ColumnHeader()
        Me.column_local_size = New System.Windows.Forms.ColumnHeader()
        Me.column_local_modified = New System.Windows.Forms.ColumnHeader()
        Me.column_local_attributes = New System.Windows.Forms.ColumnHeader()
        Me.column_local_comments = New System.Windows.Forms.ColumnHeader()
        Me.list_view_remote = New LorraVik.Controls.SF4_Listview()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageListFiles
        '
        Me.ImageListFiles.ImageStream = CType(resources.GetObject("ImageListFiles.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListFiles.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListFiles.Images.SetKeyName(0, "folder16.png")
        Me.ImageListFiles.Images.SetKeyName(1, "image-png.png")
        Me.ImageListFiles.Images.SetKeyName(2, "image-bmp.png")
        Me.ImageListFiles.Images.SetKeyName(3, "image-gif.png")
        Me.ImageListFiles.Images.SetKeyName(4, "image-jpg.png")
        Me.ImageListFiles.Images.SetKeyName(5, "image-no-text.png")
        Me.ImageListFiles.Images.SetKeyName(6, "htm.png")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem, Me.RenameToolStripMenuItem, Me.NewToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(114, 70)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.RenameToolStripMenuItem.Text = "Rename"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FolderToolStripMenuItem})
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'FolderToolStripMenuItem
        '
        Me.FolderToolStripMenuItem.Name = "FolderToolStripMenuItem"
        Me.FolderToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.FolderToolStripMenuItem.Text = "Folder"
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
        Me.RibbonControl1.Size = New System.Drawing.Size(652, 76)
        Me.RibbonControl1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonControl1.TabGroupHeight = 14
        Me.RibbonControl1.TabIndex = 8
        Me.RibbonControl1.Text = "RibbonControl1"
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "V4.2"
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
        Me.ItemContainer1.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2, Me.ItemContainer5})
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.ItemContainer2.ItemSpacing = 0
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3})
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonQatLocalRefresh, Me.ButtonQatConnect, Me.ButtonQATUpload})
        '
        'ButtonQatLocalRefresh
        '
        Me.ButtonQatLocalRefresh.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonQatLocalRefresh.Image = My.Resources.Resources.glass
        Me.ButtonQatLocalRefresh.ImagePaddingHorizontal = 8
        Me.ButtonQatLocalRefresh.Name = "ButtonQatLocalRefresh"
        Me.ButtonQatLocalRefresh.SubItemsExpandWidth = 24
        Me.ButtonQatLocalRefresh.Text = "&Refresh Local"
        '
        'ButtonQatConnect
        '
        Me.ButtonQatConnect.BeginGroup = True
        Me.ButtonQatConnect.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonQatConnect.Image = My.Resources.Resources.ftp48
        Me.ButtonQatConnect.ImagePaddingHorizontal = 8
        Me.ButtonQatConnect.Name = "ButtonQatConnect"
        Me.ButtonQatConnect.SubItemsExpandWidth = 24
        Me.ButtonQatConnect.Text = "&Connect"
        '
        'ButtonQATUpload
        '
        Me.ButtonQATUpload.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonQATUpload.Image = My.Resources.Resources.ftp48_connect_yellow_up
        Me.ButtonQATUpload.ImagePaddingHorizontal = 8
        Me.ButtonQATUpload.Name = "ButtonQATUpload"
        Me.ButtonQATUpload.SubItemsExpandWidth = 24
        Me.ButtonQATUpload.Text = "&Upload"
        '
        'ItemContainer5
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
        Me.QatCustomizeItem1.Enabled = False
        Me.QatCustomizeItem1.Name = "QatCustomizeItem1"
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonRefresh, Me.Button_up_local})
        Me.RibbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar1.Location = New System.Drawing.Point(4, 77)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(652, 50)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 9
        Me.RibbonBar1.Text = "Local Files"
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonRefresh.FixedSize = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.ImagePaddingHorizontal = 8
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Text = "&Refresh"
        '
        'Button_up_local
        '
        Me.Button_up_local.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.Button_up_local.FixedSize = New System.Drawing.Size(75, 23)
        Me.Button_up_local.ImagePaddingHorizontal = 8
        Me.Button_up_local.Name = "Button_up_local"
        Me.Button_up_local.Text = "&Back"
        '
        'RibbonBar2
        '
        Me.RibbonBar2.AutoOverflowEnabled = True
        Me.RibbonBar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RibbonBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonConnect, Me.Buttonupload})
        Me.RibbonBar2.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar2.Location = New System.Drawing.Point(4, 357)
        Me.RibbonBar2.Name = "RibbonBar2"
        Me.RibbonBar2.Size = New System.Drawing.Size(652, 50)
        Me.RibbonBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar2.TabIndex = 10
        Me.RibbonBar2.Text = "Remote Files"
        '
        'ButtonConnect
        '
        Me.ButtonConnect.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonConnect.FixedSize = New System.Drawing.Size(75, 23)
        Me.ButtonConnect.ImagePaddingHorizontal = 8
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Text = "&Connect"
        '
        'Buttonupload
        '
        Me.Buttonupload.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.Buttonupload.Enabled = False
        Me.Buttonupload.FixedSize = New System.Drawing.Size(75, 23)
        Me.Buttonupload.ImagePaddingHorizontal = 8
        Me.Buttonupload.Name = "Buttonupload"
        Me.Buttonupload.Text = "&Upload"
        '
        'list_view_local
        '
        Me.list_view_local.AllowDrop = True
        '
        '
        '
        Me.list_view_local.Border.Class = "ListViewBorder"
        Me.list_view_local.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.column_local_filename, Me.column_local_size, Me.column_local_modified, Me.column_local_attributes, Me.column_local_comments})
        Me.list_view_local.Dock = System.Windows.Forms.DockStyle.Fill
        Me.list_view_local.LargeImageList = Me.ImageListFiles
        Me.list_view_local.Location = New System.Drawing.Point(4, 127)
        Me.list_view_local.Name = "list_view_local"
        Me.list_view_local.OnPanel = False
        Me.list_view_local.Size = New System.Drawing.Size(652, 280)
        Me.list_view_local.SmallImageList = Me.ImageListFiles
        Me.list_view_local.TabIndex = 1
        Me.list_view_local.UseCompatibleStateImageBehavior = False
        Me.list_view_local.UseFrameWork = False
        Me.list_view_local.View = System.Windows.Forms.View.Details
        '
        'column_local_filename
        '
        Me.column_local_filename.Text = "#Filename#"
        Me.column_local_filename.Width = 266
        '
        'column_local_size
        '
        Me.column_local_size.Text = "#Size#"
        Me.column_local_size.Width = 147
        '
        'column_local_modified
        '
        Me.column_local_modified.Text = "#Modified#"
        Me.column_local_modified.Width = 162
        '
        'column_local_attributes
        '
        Me.column_local_attributes.Text = "#Attributes#"
        Me.column_local_attributes.Width = 72
        '
        'column_local_comments
        '
        Me.column_local_comments.Text = "#Comments#"
        Me.column_local_comments.Width = 0
        '
        'list_view_remote
        '
        Me.list_view_remote.AllowDrop = True
        '
        '
        '
        Me.list_view_remote.Border.Class = "ListViewBorder"
        Me.list_view_remote.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.list_view_remote.ContextMenuStrip = Me.ContextMenuStrip1
        Me.list_view_remote.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.list_view_remote.LabelEdit = True
        Me.list_view_remote.LargeImageList = Me.ImageListFiles
        Me.list_view_remote.Location = New System.Drawing.Point(4, 407)
        Me.list_view_remote.Name = "list_view_remote"
        Me.list_view_remote.OnPanel = False
        Me.list_view_remote.Size = New System.Drawing.Size(652, 260)
        Me.list_view_remote.SmallImageList = Me.ImageListFiles
        Me.list_view_remote.TabIndex = 4
        Me.list_view_remote.UseCompatibleStateImageBehavior = False
        Me.list_view_remote.UseFrameWork = False
        Me.list_view_remote.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#Filename#"
        Me.ColumnHeader1.Width = 266
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "#Size#"
        Me.ColumnHeader2.Width = 147
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "#Modified#"
        Me.ColumnHeader3.Width = 162
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "#Attributes#"
        Me.ColumnHeader4.Width = 72
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "#Comments#"
        Me.ColumnHeader5.Width = 0
        '
        'PublishForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 669)
        Me.Controls.Add(Me.RibbonBar2)
        Me.Controls.Add(Me.list_view_local)
        Me.Controls.Add(Me.RibbonBar1)
        Me.Controls.Add(Me.list_view_remote)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PublishForm"
        Me.Text = "PublishForm"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents list_view_local As LorraVik.Controls.SF4_Listview
    Friend WithEvents column_local_filename As System.Windows.Forms.ColumnHeader
    Friend WithEvents column_local_size As System.Windows.Forms.ColumnHeader
    Friend WithEvents column_local_modified As System.Windows.Forms.ColumnHeader
    Friend WithEvents column_local_attributes As System.Windows.Forms.ColumnHeader
    Friend WithEvents column_local_comments As System.Windows.Forms.ColumnHeader
    Friend WithEvents list_view_remote As LorraVik.Controls.SF4_Listview
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageListFiles As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RibbonControl1 As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents Office2007StartButton1 As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonQatLocalRefresh As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonQatConnect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonQATUpload As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents QatCustomizeItem1 As DevComponents.DotNetBar.QatCustomizeItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonRefresh As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_up_local As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonConnect As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Buttonupload As DevComponents.DotNetBar.ButtonItem
End Class
