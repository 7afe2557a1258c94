<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SF4BaseForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SF4BaseForm))
        Me.RibbonControl1 = New DevComponents.DotNetBar.RibbonControl
        Me.SF4Version = New DevComponents.DotNetBar.LabelItem
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonNew = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonOpen = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSave = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonPrint = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonArchive = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonValidate = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonValidatetoLatest = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonValidateWithPrice = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonClose = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer
        Me.labelItem8 = New DevComponents.DotNetBar.LabelItem
        Me.ButtonPrevious1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonPrevious2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonPrevious3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonPrevious4 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer
        Me.ComboBoxItem1 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ComboItem1 = New DevComponents.Editors.ComboItem
        Me.ComboItem2 = New DevComponents.Editors.ComboItem
        Me.ButtonOptions = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonExit = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSFHome = New DevComponents.DotNetBar.ButtonItem
        Me.QatCustomizeItem1 = New DevComponents.DotNetBar.QatCustomizeItem
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.LblStatus = New DevComponents.DotNetBar.LabelItem
        Me.LabelMessage = New DevComponents.DotNetBar.LabelItem
        Me.ProgressBarItem1 = New DevComponents.DotNetBar.ProgressBarItem
        Me.SF4Tooltip = New DevComponents.DotNetBar.SuperTooltip
        Me.SF4ErrorMessage = New DevComponents.DotNetBar.SuperTooltip
        Me.Timer_Pulse = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.CaptionVisible = True
        Me.RibbonControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SF4Version})
        Me.RibbonControl1.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.RibbonControl1.Location = New System.Drawing.Point(4, 1)
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.RibbonControl1.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Office2007StartButton1, Me.ButtonSFHome, Me.QatCustomizeItem1})
        Me.RibbonControl1.Size = New System.Drawing.Size(628, 59)
        Me.RibbonControl1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonControl1.TabGroupHeight = 14
        Me.RibbonControl1.TabIndex = 0
        Me.RibbonControl1.Text = "RibbonControl1"
        '
        'SF4Version
        '
        Me.SF4Version.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.SF4Version.Name = "SF4Version"
        Me.SF4Version.Text = "V4.1"
        '
        'Office2007StartButton1
        '
        Me.Office2007StartButton1.AutoExpandOnClick = True
        '
        '
        '
        Me.Office2007StartButton1.CanCustomize = False
        Me.Office2007StartButton1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.Office2007StartButton1.Image = My.Resources.Resources.Basket48
        Me.Office2007StartButton1.ImagePaddingHorizontal = 2
        Me.Office2007StartButton1.ImagePaddingVertical = 2
        Me.Office2007StartButton1.Name = "Office2007StartButton1"
        Me.Office2007StartButton1.ShowSubItems = False
        Me.Office2007StartButton1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.SF4Tooltip.SetSuperTooltip(Me.Office2007StartButton1, New DevComponents.DotNetBar.SuperTooltipInfo("Start Button", "(c) Pelradex 2007", "Press <b>Here</b> to Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10), My.Resources.Resources.pelradex_icon_orig_yellow48, Nothing, DevComponents.DotNetBar.eTooltipColor.Lime))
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
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.ItemContainer4})
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonNew, Me.ButtonOpen, Me.ButtonSave, Me.ButtonPrint, Me.ButtonArchive, Me.ButtonValidate, Me.ButtonClose})
        '
        'ButtonNew
        '
        Me.ButtonNew.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonNew.Image = My.Resources.Resources.doc_plain_48
        Me.ButtonNew.Name = "ButtonNew"
        Me.ButtonNew.SubItemsExpandWidth = 24
        Me.SF4Tooltip.SetSuperTooltip(Me.ButtonNew, New DevComponents.DotNetBar.SuperTooltipInfo("New Shop", "", "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon))
        Me.ButtonNew.Text = "&New"
        '
        'ButtonOpen
        '
        Me.ButtonOpen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonOpen.Image = My.Resources.Resources.folder48
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.SubItemsExpandWidth = 24
        Me.SF4Tooltip.SetSuperTooltip(Me.ButtonOpen, New DevComponents.DotNetBar.SuperTooltipInfo("Open Shop", "", "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon))
        Me.ButtonOpen.Text = "&Open..."
        '
        'ButtonSave
        '
        Me.ButtonSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.SubItemsExpandWidth = 24
        Me.SF4Tooltip.SetSuperTooltip(Me.ButtonSave, New DevComponents.DotNetBar.SuperTooltipInfo("Save Shop", "", "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon))
        Me.ButtonSave.Text = "&Save..."
        '
        'ButtonPrint
        '
        Me.ButtonPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonPrint.Enabled = False
        Me.ButtonPrint.Image = CType(resources.GetObject("ButtonPrint.Image"), System.Drawing.Image)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.SubItemsExpandWidth = 24
        Me.ButtonPrint.Text = "&Print..."
        '
        'ButtonArchive
        '
        Me.ButtonArchive.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonArchive.Image = My.Resources.Resources.archive_make_48
        Me.ButtonArchive.Name = "ButtonArchive"
        Me.ButtonArchive.SubItemsExpandWidth = 24
        Me.SF4Tooltip.SetSuperTooltip(Me.ButtonArchive, New DevComponents.DotNetBar.SuperTooltipInfo("Archive Shop", "", "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon))
        Me.ButtonArchive.Text = "&Archive"
        '
        'ButtonValidate
        '
        Me.ButtonValidate.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonValidate.Image = My.Resources.Resources.glass
        Me.ButtonValidate.Name = "ButtonValidate"
        Me.ButtonValidate.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonValidatetoLatest, Me.ButtonValidateWithPrice})
        Me.ButtonValidate.Text = "<p>&Validate Data</p>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ButtonValidatetoLatest
        '
        Me.ButtonValidatetoLatest.Name = "ButtonValidatetoLatest"
        Me.ButtonValidatetoLatest.Text = "Update to Latest Version" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ButtonValidateWithPrice
        '
        Me.ButtonValidateWithPrice.Name = "ButtonValidateWithPrice"
        Me.ButtonValidateWithPrice.Text = "Update to Latest Version (With Price Fix)"
        '
        'ButtonClose
        '
        Me.ButtonClose.BeginGroup = True
        Me.ButtonClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonClose.Image = My.Resources.Resources.folder48_cross
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.SubItemsExpandWidth = 24
        Me.ButtonClose.Text = "&Close"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer"
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.MinimumSize = New System.Drawing.Size(180, 0)
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.labelItem8, Me.ButtonPrevious1, Me.ButtonPrevious2, Me.ButtonPrevious3, Me.ButtonPrevious4})
        '
        'labelItem8
        '
        Me.labelItem8.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.labelItem8.BorderType = DevComponents.DotNetBar.eBorderType.Etched
        Me.labelItem8.CanCustomize = False
        Me.labelItem8.Name = "labelItem8"
        Me.labelItem8.PaddingBottom = 2
        Me.labelItem8.PaddingTop = 2
        Me.labelItem8.Stretch = True
        Me.labelItem8.Text = "Recent Shops"
        '
        'ButtonPrevious1
        '
        Me.ButtonPrevious1.Name = "ButtonPrevious1"
        Me.ButtonPrevious1.Text = "&1. Short News 5-7.rtf"
        '
        'ButtonPrevious2
        '
        Me.ButtonPrevious2.Name = "ButtonPrevious2"
        Me.ButtonPrevious2.Text = "&2. Prospect Email.rtf"
        '
        'ButtonPrevious3
        '
        Me.ButtonPrevious3.Name = "ButtonPrevious3"
        Me.ButtonPrevious3.Text = "&3. Customer Email.rtf"
        '
        'ButtonPrevious4
        '
        Me.ButtonPrevious4.Name = "ButtonPrevious4"
        Me.ButtonPrevious4.Text = "&4. example.rtf"
        '
        'ItemContainer5
        '
        Me.ItemContainer5.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.ItemContainer5.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Far
        Me.ItemContainer5.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBoxItem1, Me.ButtonOptions, Me.ButtonExit})
        '
        'ComboBoxItem1
        '
        Me.ComboBoxItem1.ItemHeight = 12
        Me.ComboBoxItem1.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2})
        Me.ComboBoxItem1.Name = "ComboBoxItem1"
        Me.ComboBoxItem1.Text = "Language"
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "English"
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "Italian"
        '
        'ButtonOptions
        '
        Me.ButtonOptions.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonOptions.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonOptions.Image = CType(resources.GetObject("ButtonOptions.Image"), System.Drawing.Image)
        Me.ButtonOptions.Name = "ButtonOptions"
        Me.ButtonOptions.SubItemsExpandWidth = 24
        Me.ButtonOptions.Text = "Import / Export"
        '
        'ButtonExit
        '
        Me.ButtonExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonExit.Image = CType(resources.GetObject("ButtonExit.Image"), System.Drawing.Image)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.SubItemsExpandWidth = 24
        Me.ButtonExit.Text = "E&xit"
        '
        'ButtonSFHome
        '
        Me.ButtonSFHome.Name = "ButtonSFHome"
        Me.SF4Tooltip.SetSuperTooltip(Me.ButtonSFHome, New DevComponents.DotNetBar.SuperTooltipInfo("Pelradex V4", "", "Get help from the Pelradex knowledge base", My.Resources.Resources.pelradex_icon_orig_yellow48, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, True, New System.Drawing.Size(174, 94)))
        Me.ButtonSFHome.Text = "Help"
        '
        'QatCustomizeItem1
        '
        Me.QatCustomizeItem1.Name = "QatCustomizeItem1"
        Me.QatCustomizeItem1.PersonalizedMenus = DevComponents.DotNetBar.ePersonalizedMenus.Both
        '
        'Bar1
        '
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LblStatus, Me.LabelMessage, Me.ProgressBarItem1})
        Me.Bar1.Location = New System.Drawing.Point(4, 451)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(628, 19)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'LblStatus
        '
        Me.LblStatus.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.PaddingRight = 50
        Me.LblStatus.Text = "View..."
        '
        'LabelMessage
        '
        Me.LabelMessage.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Stretch = True
        Me.LabelMessage.Text = " "
        '
        'ProgressBarItem1
        '
        Me.ProgressBarItem1.ChunkColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.ProgressBarItem1.ChunkColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ProgressBarItem1.ChunkGradientAngle = 90.0!
        Me.ProgressBarItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ProgressBarItem1.Name = "ProgressBarItem1"
        Me.ProgressBarItem1.RecentlyUsed = False
        Me.ProgressBarItem1.Stretch = True
        '
        'SF4Tooltip
        '
        Me.SF4Tooltip.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SF4Tooltip.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'SF4ErrorMessage
        '
        Me.SF4ErrorMessage.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SF4ErrorMessage.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'Timer_Pulse
        '
        Me.Timer_Pulse.Interval = 1500
        '
        'SF4BaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 472)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SF4BaseForm"
        Me.Text = "SF4BaseForm"
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SF4Version As DevComponents.DotNetBar.LabelItem
    Friend WithEvents Office2007StartButton1 As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonNew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonOpen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonPrint As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonClose As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents labelItem8 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonPrevious1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonPrevious2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonPrevious3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonPrevious4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonOptions As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonExit As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonSFHome As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents LblStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ProgressBarItem1 As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents ButtonArchive As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonValidate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonValidateWithPrice As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ComboBoxItem1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Public WithEvents RibbonControl1 As DevComponents.DotNetBar.RibbonControl
    Public WithEvents SF4Tooltip As DevComponents.DotNetBar.SuperTooltip
    Public WithEvents SF4ErrorMessage As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents ButtonValidatetoLatest As DevComponents.DotNetBar.ButtonItem
    Public WithEvents LabelMessage As DevComponents.DotNetBar.LabelItem
    Public WithEvents QatCustomizeItem1 As DevComponents.DotNetBar.QatCustomizeItem
    Friend WithEvents Timer_Pulse As System.Windows.Forms.Timer
End Class
