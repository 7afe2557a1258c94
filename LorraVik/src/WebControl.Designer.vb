<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebControl))
        Me.ComboItem1 = New DevComponents.Editors.ComboItem
        Me.ComboItem2 = New DevComponents.Editors.ComboItem
        Me.ComboItem3 = New DevComponents.Editors.ComboItem
        Me.ComboItem4 = New DevComponents.Editors.ComboItem
        Me.ComboItem5 = New DevComponents.Editors.ComboItem
        Me.ribbonControl1 = New DevComponents.DotNetBar.RibbonControl
        Me.ribbonTabItem1 = New DevComponents.DotNetBar.RibbonTabItem
        Me.ribbonTabItem3 = New DevComponents.DotNetBar.RibbonTabItem
        Me.ribbonTabContext = New DevComponents.DotNetBar.RibbonTabItem
        Me.RibbonTabItemGroup1 = New DevComponents.DotNetBar.RibbonTabItemGroup
        Me.ButtonFile = New DevComponents.DotNetBar.Office2007StartButton
        Me.buttonSave = New DevComponents.DotNetBar.ButtonItem
        Me.buttonNew = New DevComponents.DotNetBar.ButtonItem
        Me.buttonUndo = New DevComponents.DotNetBar.ButtonItem
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.ButtonHTML = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonImportItem = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem18 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem19 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem21 = New DevComponents.DotNetBar.ButtonItem
        Me.SF4_CheckBox_Focus = New LorraVik.Controls.SF4_CheckBox
        Me.HTMLTextBox = New LorraVik.Controls.SF4_TextBox
        Me.OFDImport = New System.Windows.Forms.OpenFileDialog
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "H1"
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "H2"
        '
        'ComboItem3
        '
        Me.ComboItem3.Text = "H3"
        '
        'ComboItem4
        '
        Me.ComboItem4.Text = "H4"
        '
        'ComboItem5
        '
        Me.ComboItem5.Text = "H5"
        '
        'ribbonControl1
        '
        Me.ribbonControl1.AntiAlias = False
        Me.ribbonControl1.BackColor = System.Drawing.SystemColors.Control
        Me.ribbonControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ribbonControl1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ribbonTabItem1, Me.ribbonTabItem3, Me.ribbonTabContext})
        Me.ribbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.ribbonControl1.MdiSystemItemVisible = False
        Me.ribbonControl1.Name = "ribbonControl1"
        Me.ribbonControl1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ribbonControl1.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonFile, Me.buttonSave, Me.buttonNew, Me.buttonUndo})
        Me.ribbonControl1.Size = New System.Drawing.Size(929, 126)
        Me.ribbonControl1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ribbonControl1.TabGroupHeight = 14
        Me.ribbonControl1.TabGroups.AddRange(New DevComponents.DotNetBar.RibbonTabItemGroup() {Me.RibbonTabItemGroup1})
        Me.ribbonControl1.TabGroupsVisible = True
        Me.ribbonControl1.TabIndex = 12
        '
        'ribbonTabItem1
        '
        Me.ribbonTabItem1.Checked = True
        Me.ribbonTabItem1.ImagePaddingHorizontal = 8
        Me.ribbonTabItem1.Name = "ribbonTabItem1"
        Me.ribbonTabItem1.Text = "Write"
        '
        'ribbonTabItem3
        '
        Me.ribbonTabItem3.ImagePaddingHorizontal = 8
        Me.ribbonTabItem3.Name = "ribbonTabItem3"
        Me.ribbonTabItem3.Text = "Page Layout"
        '
        'ribbonTabContext
        '
        Me.ribbonTabContext.ColorTable = DevComponents.DotNetBar.eRibbonTabColor.Green
        Me.ribbonTabContext.Group = Me.RibbonTabItemGroup1
        Me.ribbonTabContext.ImagePaddingHorizontal = 8
        Me.ribbonTabContext.Name = "ribbonTabContext"
        Me.ribbonTabContext.Text = "Context Tab"
        Me.ribbonTabContext.Visible = False
        '
        'RibbonTabItemGroup1
        '
        Me.RibbonTabItemGroup1.Color = DevComponents.DotNetBar.eRibbonTabGroupColor.Green
        Me.RibbonTabItemGroup1.GroupTitle = "Tab Group"
        Me.RibbonTabItemGroup1.Name = "RibbonTabItemGroup1"
        Me.RibbonTabItemGroup1.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.RibbonTabItemGroup1.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.RibbonTabItemGroup1.Style.BackColorGradientAngle = 90
        Me.RibbonTabItemGroup1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonTabItemGroup1.Style.BorderBottomWidth = 1
        Me.RibbonTabItemGroup1.Style.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.RibbonTabItemGroup1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonTabItemGroup1.Style.BorderLeftWidth = 1
        Me.RibbonTabItemGroup1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonTabItemGroup1.Style.BorderRightWidth = 1
        Me.RibbonTabItemGroup1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RibbonTabItemGroup1.Style.BorderTopWidth = 1
        Me.RibbonTabItemGroup1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.RibbonTabItemGroup1.Style.TextColor = System.Drawing.Color.Black
        Me.RibbonTabItemGroup1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        'ButtonFile
        '
        Me.ButtonFile.AutoExpandOnClick = True
        Me.ButtonFile.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.ButtonFile.Image = CType(resources.GetObject("ButtonFile.Image"), System.Drawing.Image)
        Me.ButtonFile.ImagePaddingHorizontal = 2
        Me.ButtonFile.ImagePaddingVertical = 2
        Me.ButtonFile.Name = "ButtonFile"
        Me.ButtonFile.ShowSubItems = False
        Me.ButtonFile.Text = "F&ile"
        '
        'buttonSave
        '
        Me.buttonSave.Enabled = False
        Me.buttonSave.Image = CType(resources.GetObject("buttonSave.Image"), System.Drawing.Image)
        Me.buttonSave.ImagePaddingHorizontal = 8
        Me.buttonSave.Name = "buttonSave"
        Me.buttonSave.Text = "buttonItem2"
        '
        'buttonNew
        '
        Me.buttonNew.BeginGroup = True
        Me.buttonNew.Image = CType(resources.GetObject("buttonNew.Image"), System.Drawing.Image)
        Me.buttonNew.ImagePaddingHorizontal = 8
        Me.buttonNew.Name = "buttonNew"
        Me.buttonNew.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlN)
        Me.buttonNew.Text = "New Document"
        '
        'buttonUndo
        '
        Me.buttonUndo.Enabled = False
        Me.buttonUndo.Image = CType(resources.GetObject("buttonUndo.Image"), System.Drawing.Image)
        Me.buttonUndo.ImagePaddingHorizontal = 8
        Me.buttonUndo.Name = "buttonUndo"
        Me.buttonUndo.Text = "Undo"
        '
        'Bar1
        '
        Me.Bar1.CanCustomize = False
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonHTML, Me.ButtonImportItem})
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(352, 59)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Bar1.TabIndex = 0
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'ButtonHTML
        '
        Me.ButtonHTML.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonHTML.Image = Global.LorraVik.My.Resources.Resources.WebDesign
        Me.ButtonHTML.ImagePaddingHorizontal = 8
        Me.ButtonHTML.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonHTML.Name = "ButtonHTML"
        Me.ButtonHTML.Text = "Visual Designer"
        '
        'ButtonImportItem
        '
        Me.ButtonImportItem.ImagePaddingHorizontal = 8
        Me.ButtonImportItem.Name = "ButtonImportItem"
        Me.ButtonImportItem.Text = "Import Item"
        '
        'ButtonItem18
        '
        Me.ButtonItem18.BeginGroup = True
        Me.ButtonItem18.Image = CType(resources.GetObject("ButtonItem18.Image"), System.Drawing.Image)
        Me.ButtonItem18.ImagePaddingHorizontal = 8
        Me.ButtonItem18.Name = "ButtonItem18"
        Me.ButtonItem18.Text = "Search for Templates Online..."
        '
        'ButtonItem19
        '
        Me.ButtonItem19.Image = CType(resources.GetObject("ButtonItem19.Image"), System.Drawing.Image)
        Me.ButtonItem19.ImagePaddingHorizontal = 8
        Me.ButtonItem19.Name = "ButtonItem19"
        Me.ButtonItem19.Text = "Browse for Templates..."
        '
        'ButtonItem21
        '
        Me.ButtonItem21.Image = CType(resources.GetObject("ButtonItem21.Image"), System.Drawing.Image)
        Me.ButtonItem21.ImagePaddingHorizontal = 8
        Me.ButtonItem21.Name = "ButtonItem21"
        Me.ButtonItem21.Text = "Save Current Template..."
        '
        'SF4_CheckBox_Focus
        '
        Me.SF4_CheckBox_Focus.AutoSize = True
        Me.SF4_CheckBox_Focus.Location = New System.Drawing.Point(-120, 122)
        Me.SF4_CheckBox_Focus.Name = "SF4_CheckBox_Focus"
        Me.SF4_CheckBox_Focus.OnPanel = True
        Me.SF4_CheckBox_Focus.Size = New System.Drawing.Size(106, 17)
        Me.SF4_CheckBox_Focus.TabIndex = 2
        Me.SF4_CheckBox_Focus.Text = "SF4_CheckBox1"
        Me.SF4_CheckBox_Focus.UseFrameWork = False
        Me.SF4_CheckBox_Focus.UseVisualStyleBackColor = True
        '
        'HTMLTextBox
        '
        Me.HTMLTextBox.AcceptsReturn = True
        Me.HTMLTextBox.AcceptsTab = True
        Me.HTMLTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HTMLTextBox.Location = New System.Drawing.Point(0, 59)
        Me.HTMLTextBox.Multiline = True
        Me.HTMLTextBox.Name = "HTMLTextBox"
        Me.HTMLTextBox.OnPanel = True
        Me.HTMLTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.HTMLTextBox.Size = New System.Drawing.Size(352, 151)
        Me.HTMLTextBox.TabIndex = 1
        '
        'WebControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.SF4_CheckBox_Focus)
        Me.Controls.Add(Me.HTMLTextBox)
        Me.Controls.Add(Me.Bar1)
        Me.Name = "WebControl"
        Me.Size = New System.Drawing.Size(352, 210)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem3 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem4 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem5 As DevComponents.Editors.ComboItem
    Friend WithEvents ribbonControl1 As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents ButtonItem18 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem19 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem21 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ribbonTabItem1 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ribbonTabItem3 As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents ribbonTabContext As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonTabItemGroup1 As DevComponents.DotNetBar.RibbonTabItemGroup
    Friend WithEvents ButtonFile As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents menuFileContainer As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents buttonSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonNew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonUndo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents ButtonHTML As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents HTMLTextBox As LorraVik.Controls.SF4_TextBox
    Friend WithEvents SF4_CheckBox_Focus As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents ButtonImportItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OFDImport As System.Windows.Forms.OpenFileDialog
End Class
