<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SFHelp
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SFHelp))
        Me.PanelHeader = New DevComponents.DotNetBar.PanelEx
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx
        Me.CheckBoxX1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx
        Me.LinkExplore = New System.Windows.Forms.LinkLabel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx
        Me.LinkShop4 = New System.Windows.Forms.LinkLabel
        Me.LinkShop3 = New System.Windows.Forms.LinkLabel
        Me.LinkShop2 = New System.Windows.Forms.LinkLabel
        Me.LinkShop1 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx
        Me.LinkNewShop = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelEx6 = New DevComponents.DotNetBar.PanelEx
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.LinkSeo = New System.Windows.Forms.LinkLabel
        Me.LinkPaymentGateways = New System.Windows.Forms.LinkLabel
        Me.LinkForum = New System.Windows.Forms.LinkLabel
        Me.LinkKnowledge = New System.Windows.Forms.LinkLabel
        Me.LinkAdmin = New System.Windows.Forms.LinkLabel
        Me.LinkMain = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelEx7 = New DevComponents.DotNetBar.PanelEx
        Me.LabelNews = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PanelHeader.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx4.SuspendLayout()
        Me.PanelEx5.SuspendLayout()
        Me.PanelEx6.SuspendLayout()
        Me.PanelEx7.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelHeader.Controls.Add(Me.PictureBox2)
        Me.PanelHeader.Controls.Add(Me.PictureBox1)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(640, 100)
        Me.PanelHeader.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelHeader.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.PanelHeader.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelHeader.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.PanelHeader.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelHeader.Style.GradientAngle = 180
        Me.PanelHeader.TabIndex = 0
        Me.PanelHeader.Text = "PanelEx1"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources._4
        Me.PictureBox2.Location = New System.Drawing.Point(523, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(114, 90)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Pelradex
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(514, 90)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.Controls.Add(Me.CheckBoxX1)
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelEx2.Location = New System.Drawing.Point(0, 480)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(640, 24)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PanelEx2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 1
        Me.PanelEx2.Text = "PanelEx2"
        '
        'CheckBoxX1
        '
        Me.CheckBoxX1.Location = New System.Drawing.Point(3, 1)
        Me.CheckBoxX1.Name = "CheckBoxX1"
        Me.CheckBoxX1.Size = New System.Drawing.Size(149, 23)
        Me.CheckBoxX1.TabIndex = 0
        Me.CheckBoxX1.Text = "Don't show again"
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.Controls.Add(Me.LinkExplore)
        Me.PanelEx3.Controls.Add(Me.PictureBox4)
        Me.PanelEx3.Location = New System.Drawing.Point(0, 382)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(321, 100)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx3.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 2
        '
        'LinkExplore
        '
        Me.LinkExplore.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkExplore.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkExplore.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkExplore.LinkColor = System.Drawing.Color.Black
        Me.LinkExplore.Location = New System.Drawing.Point(124, 7)
        Me.LinkExplore.Name = "LinkExplore"
        Me.LinkExplore.Size = New System.Drawing.Size(187, 85)
        Me.LinkExplore.TabIndex = 7
        Me.LinkExplore.TabStop = True
        Me.LinkExplore.Text = "Open Current Shop"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.glass
        Me.PictureBox4.Location = New System.Drawing.Point(4, 7)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(114, 85)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.Controls.Add(Me.LinkShop4)
        Me.PanelEx4.Controls.Add(Me.LinkShop3)
        Me.PanelEx4.Controls.Add(Me.LinkShop2)
        Me.PanelEx4.Controls.Add(Me.LinkShop1)
        Me.PanelEx4.Controls.Add(Me.Label3)
        Me.PanelEx4.Location = New System.Drawing.Point(0, 100)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(214, 282)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PanelEx4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 3
        '
        'LinkShop4
        '
        Me.LinkShop4.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkShop4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkShop4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkShop4.LinkColor = System.Drawing.Color.Black
        Me.LinkShop4.Location = New System.Drawing.Point(12, 102)
        Me.LinkShop4.Name = "LinkShop4"
        Me.LinkShop4.Size = New System.Drawing.Size(199, 23)
        Me.LinkShop4.TabIndex = 6
        Me.LinkShop4.TabStop = True
        Me.LinkShop4.Text = "Shop"
        '
        'LinkShop3
        '
        Me.LinkShop3.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkShop3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkShop3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkShop3.LinkColor = System.Drawing.Color.Black
        Me.LinkShop3.Location = New System.Drawing.Point(12, 79)
        Me.LinkShop3.Name = "LinkShop3"
        Me.LinkShop3.Size = New System.Drawing.Size(199, 23)
        Me.LinkShop3.TabIndex = 5
        Me.LinkShop3.TabStop = True
        Me.LinkShop3.Text = "Shop"
        '
        'LinkShop2
        '
        Me.LinkShop2.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkShop2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkShop2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkShop2.LinkColor = System.Drawing.Color.Black
        Me.LinkShop2.Location = New System.Drawing.Point(12, 56)
        Me.LinkShop2.Name = "LinkShop2"
        Me.LinkShop2.Size = New System.Drawing.Size(199, 23)
        Me.LinkShop2.TabIndex = 4
        Me.LinkShop2.TabStop = True
        Me.LinkShop2.Text = "Shop"
        '
        'LinkShop1
        '
        Me.LinkShop1.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkShop1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkShop1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkShop1.LinkColor = System.Drawing.Color.Black
        Me.LinkShop1.Location = New System.Drawing.Point(12, 33)
        Me.LinkShop1.Name = "LinkShop1"
        Me.LinkShop1.Size = New System.Drawing.Size(199, 23)
        Me.LinkShop1.TabIndex = 3
        Me.LinkShop1.TabStop = True
        Me.LinkShop1.Text = "Shop"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Open Recent Shop"
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx5.Controls.Add(Me.LinkNewShop)
        Me.PanelEx5.Controls.Add(Me.Label2)
        Me.PanelEx5.Location = New System.Drawing.Point(214, 100)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(214, 282)
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PanelEx5.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PanelEx5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.PanelEx5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.TabIndex = 4
        '
        'LinkNewShop
        '
        Me.LinkNewShop.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkNewShop.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkNewShop.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkNewShop.LinkColor = System.Drawing.Color.Black
        Me.LinkNewShop.Location = New System.Drawing.Point(6, 33)
        Me.LinkNewShop.Name = "LinkNewShop"
        Me.LinkNewShop.Size = New System.Drawing.Size(199, 23)
        Me.LinkNewShop.TabIndex = 2
        Me.LinkNewShop.TabStop = True
        Me.LinkNewShop.Text = "Web Shop"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Create New"
        '
        'PanelEx6
        '
        Me.PanelEx6.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx6.Controls.Add(Me.LinkLabel2)
        Me.PanelEx6.Controls.Add(Me.LinkLabel1)
        Me.PanelEx6.Controls.Add(Me.Label4)
        Me.PanelEx6.Controls.Add(Me.LinkSeo)
        Me.PanelEx6.Controls.Add(Me.LinkPaymentGateways)
        Me.PanelEx6.Controls.Add(Me.LinkForum)
        Me.PanelEx6.Controls.Add(Me.LinkKnowledge)
        Me.PanelEx6.Controls.Add(Me.LinkAdmin)
        Me.PanelEx6.Controls.Add(Me.LinkMain)
        Me.PanelEx6.Controls.Add(Me.Label1)
        Me.PanelEx6.Location = New System.Drawing.Point(428, 100)
        Me.PanelEx6.Name = "PanelEx6"
        Me.PanelEx6.Size = New System.Drawing.Size(214, 282)
        Me.PanelEx6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx6.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PanelEx6.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PanelEx6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx6.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.PanelEx6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx6.Style.GradientAngle = 90
        Me.PanelEx6.TabIndex = 5
        '
        'LinkLabel2
        '
        Me.LinkLabel2.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 79)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(199, 23)
        Me.LinkLabel2.TabIndex = 9
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Download more themes"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Location = New System.Drawing.Point(10, 244)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(199, 23)
        Me.LinkLabel1.TabIndex = 8
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Support"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 227)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Contact Pelradex"
        '
        'LinkSeo
        '
        Me.LinkSeo.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkSeo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkSeo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkSeo.LinkColor = System.Drawing.Color.Black
        Me.LinkSeo.Location = New System.Drawing.Point(10, 171)
        Me.LinkSeo.Name = "LinkSeo"
        Me.LinkSeo.Size = New System.Drawing.Size(199, 23)
        Me.LinkSeo.TabIndex = 6
        Me.LinkSeo.TabStop = True
        Me.LinkSeo.Text = "SEO and Web Marketing"
        '
        'LinkPaymentGateways
        '
        Me.LinkPaymentGateways.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkPaymentGateways.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkPaymentGateways.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkPaymentGateways.LinkColor = System.Drawing.Color.Black
        Me.LinkPaymentGateways.Location = New System.Drawing.Point(10, 148)
        Me.LinkPaymentGateways.Name = "LinkPaymentGateways"
        Me.LinkPaymentGateways.Size = New System.Drawing.Size(199, 23)
        Me.LinkPaymentGateways.TabIndex = 5
        Me.LinkPaymentGateways.TabStop = True
        Me.LinkPaymentGateways.Text = "Payment Gateways Info"
        '
        'LinkForum
        '
        Me.LinkForum.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkForum.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkForum.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkForum.LinkColor = System.Drawing.Color.Black
        Me.LinkForum.Location = New System.Drawing.Point(10, 125)
        Me.LinkForum.Name = "LinkForum"
        Me.LinkForum.Size = New System.Drawing.Size(199, 23)
        Me.LinkForum.TabIndex = 4
        Me.LinkForum.TabStop = True
        Me.LinkForum.Text = "Forum"
        '
        'LinkKnowledge
        '
        Me.LinkKnowledge.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkKnowledge.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkKnowledge.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkKnowledge.LinkColor = System.Drawing.Color.Black
        Me.LinkKnowledge.Location = New System.Drawing.Point(10, 102)
        Me.LinkKnowledge.Name = "LinkKnowledge"
        Me.LinkKnowledge.Size = New System.Drawing.Size(199, 23)
        Me.LinkKnowledge.TabIndex = 3
        Me.LinkKnowledge.TabStop = True
        Me.LinkKnowledge.Text = "Knowledgebase"
        '
        'LinkAdmin
        '
        Me.LinkAdmin.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkAdmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkAdmin.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkAdmin.LinkColor = System.Drawing.Color.Black
        Me.LinkAdmin.Location = New System.Drawing.Point(10, 56)
        Me.LinkAdmin.Name = "LinkAdmin"
        Me.LinkAdmin.Size = New System.Drawing.Size(199, 23)
        Me.LinkAdmin.TabIndex = 2
        Me.LinkAdmin.TabStop = True
        Me.LinkAdmin.Text = "Admin Site"
        '
        'LinkMain
        '
        Me.LinkMain.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.LinkMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkMain.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkMain.LinkColor = System.Drawing.Color.Black
        Me.LinkMain.Location = New System.Drawing.Point(10, 33)
        Me.LinkMain.Name = "LinkMain"
        Me.LinkMain.Size = New System.Drawing.Size(199, 23)
        Me.LinkMain.TabIndex = 1
        Me.LinkMain.TabStop = True
        Me.LinkMain.Text = "Main Site"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pelradex on the Web"
        '
        'PanelEx7
        '
        Me.PanelEx7.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx7.Controls.Add(Me.LabelNews)
        Me.PanelEx7.Controls.Add(Me.PictureBox3)
        Me.PanelEx7.Location = New System.Drawing.Point(321, 382)
        Me.PanelEx7.Name = "PanelEx7"
        Me.PanelEx7.Size = New System.Drawing.Size(321, 100)
        Me.PanelEx7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx7.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx7.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx7.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.PanelEx7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx7.Style.GradientAngle = 90
        Me.PanelEx7.TabIndex = 6
        '
        'LabelNews
        '
        Me.LabelNews.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNews.Location = New System.Drawing.Point(169, 7)
        Me.LabelNews.Name = "LabelNews"
        Me.LabelNews.Size = New System.Drawing.Size(138, 85)
        Me.LabelNews.TabIndex = 1
        Me.LabelNews.Text = "Now Google Checkout Compatible"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.google_checkout
        Me.PictureBox3.Location = New System.Drawing.Point(7, 7)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(155, 60)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'SFHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 504)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelEx7)
        Me.Controls.Add(Me.PanelEx6)
        Me.Controls.Add(Me.PanelEx5)
        Me.Controls.Add(Me.PanelEx4)
        Me.Controls.Add(Me.PanelEx3)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.PanelHeader)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(642, 506)
        Me.MinimumSize = New System.Drawing.Size(642, 506)
        Me.Name = "SFHelp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PanelHeader.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx4.ResumeLayout(False)
        Me.PanelEx4.PerformLayout()
        Me.PanelEx5.ResumeLayout(False)
        Me.PanelEx5.PerformLayout()
        Me.PanelEx6.ResumeLayout(False)
        Me.PanelEx6.PerformLayout()
        Me.PanelEx7.ResumeLayout(False)
        Me.PanelEx7.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelHeader As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx4 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx5 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx6 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelEx7 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBoxX1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LinkMain As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkSeo As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkPaymentGateways As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkForum As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkKnowledge As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkAdmin As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkExplore As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkNewShop As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkShop4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkShop3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkShop2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkShop1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelNews As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
End Class
