<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShopOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShopOptions))
        Me.RibbonControl1 = New DevComponents.DotNetBar.RibbonControl
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel
        Me.RibbonTabItem1 = New DevComponents.DotNetBar.RibbonTabItem
        Me.Office2007StartButton1 = New DevComponents.DotNetBar.Office2007StartButton
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer
        Me.labelItem8 = New DevComponents.DotNetBar.LabelItem
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem11 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.Labelspacer = New DevComponents.DotNetBar.LabelItem
        Me.ButtonOK = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonCancel = New DevComponents.DotNetBar.ButtonItem
        Me.GroupBread = New LorraVik.Controls.SF4_GroupBox
        Me.textHomePage = New LorraVik.Controls.SF4_TextBox
        Me.LabelHomePageName = New LorraVik.Controls.SF4_Label
        Me.textBreadSeperator = New LorraVik.Controls.SF4_TextBox
        Me.LabelBreadSeperator = New LorraVik.Controls.SF4_Label
        Me.chkUseBread = New LorraVik.Controls.SF4_CheckBox
        Me.labelEmptyCartPrompt = New LorraVik.Controls.SF4_Label
        Me.LabelMinOrderPrompt = New LorraVik.Controls.SF4_Label
        Me.LabelMinOrderValue = New LorraVik.Controls.SF4_Label
        Me.NumMinOrd = New LorraVik.Controls.SF4_NumericUpDown
        Me.textEmptyCart = New LorraVik.Controls.SF4_TextBox
        Me.textMinOrder = New LorraVik.Controls.SF4_TextBox
        Me.chkTaxExempt = New LorraVik.Controls.SF4_CheckBox
        Me.chkTaxRow = New LorraVik.Controls.SF4_CheckBox
        Me.chkDisplayShipping = New LorraVik.Controls.SF4_CheckBox
        Me.ChkDisplayNotice = New LorraVik.Controls.SF4_CheckBox
        Me.RibbonControl1.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBread.SuspendLayout()
        CType(Me.NumMinOrd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.CanCustomize = False
        Me.RibbonControl1.CaptionVisible = True
        Me.RibbonControl1.Controls.Add(Me.RibbonPanel1)
        Me.RibbonControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonControl1.EnableQatPlacement = False
        Me.RibbonControl1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RibbonTabItem1})
        Me.RibbonControl1.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.RibbonControl1.Location = New System.Drawing.Point(4, 1)
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.RibbonControl1.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Office2007StartButton1, Me.ButtonItem1})
        Me.RibbonControl1.Size = New System.Drawing.Size(757, 47)
        Me.RibbonControl1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonControl1.TabGroupHeight = 14
        Me.RibbonControl1.TabIndex = 4
        Me.RibbonControl1.Text = "RibbonControl1"
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 55)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(757, 0)
        Me.RibbonPanel1.TabIndex = 1
        '
        'RibbonTabItem1
        '
        Me.RibbonTabItem1.Checked = True
        Me.RibbonTabItem1.ImagePaddingHorizontal = 8
        Me.RibbonTabItem1.Name = "RibbonTabItem1"
        Me.RibbonTabItem1.Panel = Me.RibbonPanel1
        Me.RibbonTabItem1.Text = "RibbonTabItem1"
        Me.RibbonTabItem1.Visible = False
        '
        'Office2007StartButton1
        '
        Me.Office2007StartButton1.AutoExpandOnClick = True
        Me.Office2007StartButton1.CanCustomize = False
        Me.Office2007StartButton1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.Office2007StartButton1.Image = CType(resources.GetObject("Office2007StartButton1.Image"), System.Drawing.Image)
        Me.Office2007StartButton1.ImagePaddingHorizontal = 2
        Me.Office2007StartButton1.ImagePaddingVertical = 2
        Me.Office2007StartButton1.Name = "Office2007StartButton1"
        Me.Office2007StartButton1.ShowSubItems = False
        Me.Office2007StartButton1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.Office2007StartButton1.Text = "&File"
        Me.Office2007StartButton1.Visible = False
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
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem2, Me.ButtonItem3, Me.ButtonItem4, Me.ButtonItem5, Me.ButtonItem6, Me.ButtonItem7})
        '
        'ButtonItem2
        '
        Me.ButtonItem2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem2.Image = CType(resources.GetObject("ButtonItem2.Image"), System.Drawing.Image)
        Me.ButtonItem2.ImagePaddingHorizontal = 8
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.SubItemsExpandWidth = 24
        Me.ButtonItem2.Text = "&New"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem3.Image = CType(resources.GetObject("ButtonItem3.Image"), System.Drawing.Image)
        Me.ButtonItem3.ImagePaddingHorizontal = 8
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.SubItemsExpandWidth = 24
        Me.ButtonItem3.Text = "&Open..."
        '
        'ButtonItem4
        '
        Me.ButtonItem4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem4.Image = CType(resources.GetObject("ButtonItem4.Image"), System.Drawing.Image)
        Me.ButtonItem4.ImagePaddingHorizontal = 8
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.SubItemsExpandWidth = 24
        Me.ButtonItem4.Text = "&Save..."
        '
        'ButtonItem5
        '
        Me.ButtonItem5.BeginGroup = True
        Me.ButtonItem5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem5.Image = CType(resources.GetObject("ButtonItem5.Image"), System.Drawing.Image)
        Me.ButtonItem5.ImagePaddingHorizontal = 8
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.SubItemsExpandWidth = 24
        Me.ButtonItem5.Text = "S&hare..."
        '
        'ButtonItem6
        '
        Me.ButtonItem6.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem6.Image = CType(resources.GetObject("ButtonItem6.Image"), System.Drawing.Image)
        Me.ButtonItem6.ImagePaddingHorizontal = 8
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.SubItemsExpandWidth = 24
        Me.ButtonItem6.Text = "&Print..."
        '
        'ButtonItem7
        '
        Me.ButtonItem7.BeginGroup = True
        Me.ButtonItem7.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem7.Image = CType(resources.GetObject("ButtonItem7.Image"), System.Drawing.Image)
        Me.ButtonItem7.ImagePaddingHorizontal = 8
        Me.ButtonItem7.Name = "ButtonItem7"
        Me.ButtonItem7.SubItemsExpandWidth = 24
        Me.ButtonItem7.Text = "&Close"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer"
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.MinimumSize = New System.Drawing.Size(180, 0)
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.labelItem8, Me.ButtonItem8, Me.ButtonItem9, Me.ButtonItem10, Me.ButtonItem11})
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
        Me.labelItem8.Text = "Recent Documents"
        '
        'ButtonItem8
        '
        Me.ButtonItem8.ImagePaddingHorizontal = 8
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.Text = "&1. Short News 5-7.rtf"
        '
        'ButtonItem9
        '
        Me.ButtonItem9.ImagePaddingHorizontal = 8
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.Text = "&2. Prospect Email.rtf"
        '
        'ButtonItem10
        '
        Me.ButtonItem10.ImagePaddingHorizontal = 8
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.Text = "&3. Customer Email.rtf"
        '
        'ButtonItem11
        '
        Me.ButtonItem11.ImagePaddingHorizontal = 8
        Me.ButtonItem11.Name = "ButtonItem11"
        Me.ButtonItem11.Text = "&4. example.rtf"
        '
        'ItemContainer5
        '
        Me.ItemContainer5.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.ItemContainer5.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Far
        Me.ItemContainer5.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem12, Me.ButtonItem13})
        '
        'ButtonItem12
        '
        Me.ButtonItem12.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem12.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonItem12.Image = CType(resources.GetObject("ButtonItem12.Image"), System.Drawing.Image)
        Me.ButtonItem12.ImagePaddingHorizontal = 8
        Me.ButtonItem12.Name = "ButtonItem12"
        Me.ButtonItem12.SubItemsExpandWidth = 24
        Me.ButtonItem12.Text = "Opt&ions"
        '
        'ButtonItem13
        '
        Me.ButtonItem13.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem13.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonItem13.Image = CType(resources.GetObject("ButtonItem13.Image"), System.Drawing.Image)
        Me.ButtonItem13.ImagePaddingHorizontal = 8
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.SubItemsExpandWidth = 24
        Me.ButtonItem13.Text = "E&xit"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ImagePaddingHorizontal = 8
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "ButtonItem1"
        Me.ButtonItem1.Visible = False
        '
        'Bar1
        '
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Labelspacer, Me.ButtonOK, Me.ButtonCancel})
        Me.Bar1.Location = New System.Drawing.Point(4, 352)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(757, 27)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2003
        Me.Bar1.TabIndex = 5
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'Labelspacer
        '
        Me.Labelspacer.Name = "Labelspacer"
        Me.Labelspacer.Stretch = True
        '
        'ButtonOK
        '
        Me.ButtonOK.FixedSize = New System.Drawing.Size(68, 24)
        Me.ButtonOK.ImagePaddingHorizontal = 8
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Text = "&OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.FixedSize = New System.Drawing.Size(68, 24)
        Me.ButtonCancel.ImagePaddingHorizontal = 8
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Text = "&Cancel"
        '
        'GroupBread
        '
        Me.GroupBread.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupBread.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupBread.Controls.Add(Me.textHomePage)
        Me.GroupBread.Controls.Add(Me.LabelHomePageName)
        Me.GroupBread.Controls.Add(Me.textBreadSeperator)
        Me.GroupBread.Controls.Add(Me.LabelBreadSeperator)
        Me.GroupBread.Controls.Add(Me.chkUseBread)
        Me.GroupBread.IsShadowEnabled = True
        Me.GroupBread.Location = New System.Drawing.Point(456, 52)
        Me.GroupBread.Name = "GroupBread"
        Me.GroupBread.Size = New System.Drawing.Size(282, 165)
        Me.GroupBread.TabIndex = 16
        Me.GroupBread.TabStop = False
        Me.GroupBread.Text = "BreadCrumbs"
        '
        'textHomePage
        '
        Me.textHomePage.Location = New System.Drawing.Point(9, 59)
        Me.textHomePage.Name = "textHomePage"
        Me.textHomePage.OnPanel = False
        Me.textHomePage.Size = New System.Drawing.Size(267, 20)
        Me.textHomePage.TabIndex = 1
        Me.textHomePage.UseFrameWork = False
        '
        'LabelHomePageName
        '
        Me.LabelHomePageName.AutoSize = True
        Me.LabelHomePageName.Location = New System.Drawing.Point(6, 43)
        Me.LabelHomePageName.Name = "LabelHomePageName"
        Me.LabelHomePageName.Size = New System.Drawing.Size(94, 13)
        Me.LabelHomePageName.TabIndex = 3
        Me.LabelHomePageName.Text = "Home Page Name"
        '
        'textBreadSeperator
        '
        Me.textBreadSeperator.Location = New System.Drawing.Point(9, 112)
        Me.textBreadSeperator.MaxLength = 1
        Me.textBreadSeperator.Name = "textBreadSeperator"
        Me.textBreadSeperator.OnPanel = False
        Me.textBreadSeperator.Size = New System.Drawing.Size(33, 20)
        Me.textBreadSeperator.TabIndex = 2
        Me.textBreadSeperator.UseFrameWork = False
        '
        'LabelBreadSeperator
        '
        Me.LabelBreadSeperator.AutoSize = True
        Me.LabelBreadSeperator.Location = New System.Drawing.Point(6, 90)
        Me.LabelBreadSeperator.Name = "LabelBreadSeperator"
        Me.LabelBreadSeperator.Size = New System.Drawing.Size(114, 13)
        Me.LabelBreadSeperator.TabIndex = 1
        Me.LabelBreadSeperator.Text = "BreadCrumb Seperator"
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
        'labelEmptyCartPrompt
        '
        Me.labelEmptyCartPrompt.AutoSize = True
        Me.labelEmptyCartPrompt.Location = New System.Drawing.Point(14, 257)
        Me.labelEmptyCartPrompt.Name = "labelEmptyCartPrompt"
        Me.labelEmptyCartPrompt.Size = New System.Drawing.Size(100, 13)
        Me.labelEmptyCartPrompt.TabIndex = 15
        Me.labelEmptyCartPrompt.Text = "Empty Cart Prompt :"
        '
        'LabelMinOrderPrompt
        '
        Me.LabelMinOrderPrompt.AutoSize = True
        Me.LabelMinOrderPrompt.Location = New System.Drawing.Point(14, 207)
        Me.LabelMinOrderPrompt.Name = "LabelMinOrderPrompt"
        Me.LabelMinOrderPrompt.Size = New System.Drawing.Size(119, 13)
        Me.LabelMinOrderPrompt.TabIndex = 14
        Me.LabelMinOrderPrompt.Text = "Minimum Order Prompt :"
        '
        'LabelMinOrderValue
        '
        Me.LabelMinOrderValue.AutoSize = True
        Me.LabelMinOrderValue.Location = New System.Drawing.Point(14, 174)
        Me.LabelMinOrderValue.Name = "LabelMinOrderValue"
        Me.LabelMinOrderValue.Size = New System.Drawing.Size(113, 13)
        Me.LabelMinOrderValue.TabIndex = 13
        Me.LabelMinOrderValue.Text = "Minimum Order Value :"
        '
        'NumMinOrd
        '
        Me.NumMinOrd.DecimalPlaces = 2
        Me.NumMinOrd.Location = New System.Drawing.Point(136, 172)
        Me.NumMinOrd.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumMinOrd.Name = "NumMinOrd"
        Me.NumMinOrd.OnPanel = False
        Me.NumMinOrd.Size = New System.Drawing.Size(120, 20)
        Me.NumMinOrd.TabIndex = 5
        Me.NumMinOrd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumMinOrd.UseFrameWork = False
        '
        'textEmptyCart
        '
        Me.textEmptyCart.Location = New System.Drawing.Point(16, 273)
        Me.textEmptyCart.Name = "textEmptyCart"
        Me.textEmptyCart.OnPanel = False
        Me.textEmptyCart.Size = New System.Drawing.Size(499, 20)
        Me.textEmptyCart.TabIndex = 7
        Me.textEmptyCart.UseFrameWork = False
        '
        'textMinOrder
        '
        Me.textMinOrder.Location = New System.Drawing.Point(17, 223)
        Me.textMinOrder.Name = "textMinOrder"
        Me.textMinOrder.OnPanel = False
        Me.textMinOrder.Size = New System.Drawing.Size(499, 20)
        Me.textMinOrder.TabIndex = 6
        Me.textMinOrder.UseFrameWork = False
        '
        'chkTaxExempt
        '
        Me.chkTaxExempt.Location = New System.Drawing.Point(17, 142)
        Me.chkTaxExempt.Name = "chkTaxExempt"
        Me.chkTaxExempt.OnPanel = False
        Me.chkTaxExempt.Size = New System.Drawing.Size(119, 17)
        Me.chkTaxExempt.TabIndex = 4
        Me.chkTaxExempt.Text = "Display Tax Exempt"
        Me.chkTaxExempt.UseFrameWork = False
        Me.chkTaxExempt.UseVisualStyleBackColor = True
        '
        'chkTaxRow
        '
        Me.chkTaxRow.Location = New System.Drawing.Point(17, 118)
        Me.chkTaxRow.Name = "chkTaxRow"
        Me.chkTaxRow.OnPanel = False
        Me.chkTaxRow.Size = New System.Drawing.Size(106, 17)
        Me.chkTaxRow.TabIndex = 3
        Me.chkTaxRow.Text = "Display Tax Row"
        Me.chkTaxRow.UseFrameWork = False
        Me.chkTaxRow.UseVisualStyleBackColor = True
        '
        'chkDisplayShipping
        '
        Me.chkDisplayShipping.Location = New System.Drawing.Point(17, 94)
        Me.chkDisplayShipping.Name = "chkDisplayShipping"
        Me.chkDisplayShipping.OnPanel = False
        Me.chkDisplayShipping.Size = New System.Drawing.Size(129, 17)
        Me.chkDisplayShipping.TabIndex = 2
        Me.chkDisplayShipping.Text = "Display Shipping Row"
        Me.chkDisplayShipping.UseFrameWork = False
        Me.chkDisplayShipping.UseVisualStyleBackColor = True
        '
        'ChkDisplayNotice
        '
        Me.ChkDisplayNotice.Location = New System.Drawing.Point(17, 70)
        Me.ChkDisplayNotice.Name = "ChkDisplayNotice"
        Me.ChkDisplayNotice.OnPanel = False
        Me.ChkDisplayNotice.Size = New System.Drawing.Size(150, 17)
        Me.ChkDisplayNotice.TabIndex = 1
        Me.ChkDisplayNotice.Text = "Display Added Notification"
        Me.ChkDisplayNotice.UseFrameWork = False
        Me.ChkDisplayNotice.UseVisualStyleBackColor = True
        '
        'ShopOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 381)
        Me.Controls.Add(Me.GroupBread)
        Me.Controls.Add(Me.labelEmptyCartPrompt)
        Me.Controls.Add(Me.LabelMinOrderPrompt)
        Me.Controls.Add(Me.LabelMinOrderValue)
        Me.Controls.Add(Me.NumMinOrd)
        Me.Controls.Add(Me.textEmptyCart)
        Me.Controls.Add(Me.textMinOrder)
        Me.Controls.Add(Me.chkTaxExempt)
        Me.Controls.Add(Me.chkTaxRow)
        Me.Controls.Add(Me.chkDisplayShipping)
        Me.Controls.Add(Me.ChkDisplayNotice)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShopOptions"
        Me.Text = "Shop Options"
        Me.RibbonControl1.ResumeLayout(False)
        Me.RibbonControl1.PerformLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBread.ResumeLayout(False)
        Me.GroupBread.PerformLayout()
        CType(Me.NumMinOrd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl1 As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents RibbonPanel1 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents RibbonTabItem1 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents Office2007StartButton1 As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer3 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents labelItem8 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents Labelspacer As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ChkDisplayNotice As Controls.SF4_CheckBox
    Friend WithEvents chkDisplayShipping As Controls.SF4_CheckBox
    Friend WithEvents chkTaxRow As Controls.SF4_CheckBox
    Friend WithEvents chkTaxExempt As Controls.SF4_CheckBox
    Friend WithEvents textMinOrder As Controls.SF4_TextBox
    Friend WithEvents textEmptyCart As Controls.SF4_TextBox
    Friend WithEvents NumMinOrd As Controls.SF4_NumericUpDown
    Friend WithEvents LabelMinOrderValue As Controls.SF4_Label
    Friend WithEvents LabelMinOrderPrompt As Controls.SF4_Label
    Friend WithEvents labelEmptyCartPrompt As Controls.SF4_Label
    Friend WithEvents GroupBread As Controls.SF4_GroupBox
    Friend WithEvents textBreadSeperator As Controls.SF4_TextBox
    Friend WithEvents LabelBreadSeperator As Controls.SF4_Label
    Friend WithEvents chkUseBread As Controls.SF4_CheckBox
    Friend WithEvents textHomePage As Controls.SF4_TextBox
    Friend WithEvents LabelHomePageName As Controls.SF4_Label
End Class
