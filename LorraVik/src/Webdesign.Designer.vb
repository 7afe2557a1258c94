<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebDesign
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebDesign))
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem
        Me.ButtonOK = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonCancel = New DevComponents.DotNetBar.ButtonItem
        Me.SF4WebClass1 = New SF4FckEditor.FckEditor
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bar1
        '
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.ButtonOK, Me.ButtonCancel})
        Me.Bar1.Location = New System.Drawing.Point(0, 493)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(938, 27)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.Bar1.TabIndex = 1
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'LabelItem1
        '
        Me.LabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Stretch = True
        Me.LabelItem1.Text = "     "
        '
        'ButtonOK
        '
        Me.ButtonOK.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Text = "&OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.FixedSize = New System.Drawing.Size(64, 24)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Text = "&Cancel"
        '
        'SF4WebClass1
        '
        Me.SF4WebClass1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SF4WebClass1.EditorsCSSFile = ""
        Me.SF4WebClass1.EditorXMLStyle = ""
        Me.SF4WebClass1.Footer = ""
        Me.SF4WebClass1.Header = ""
        Me.SF4WebClass1.HtmlContent = ""
        Me.SF4WebClass1.InnerHtml = ""
        Me.SF4WebClass1.Location = New System.Drawing.Point(0, 0)
        Me.SF4WebClass1.Name = "SF4WebClass1"
        Me.SF4WebClass1.Size = New System.Drawing.Size(938, 493)
        Me.SF4WebClass1.TabIndex = 2
        Me.SF4WebClass1.WrapperClass = ""
        '
        'WebDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(938, 520)
        Me.Controls.Add(Me.SF4WebClass1)
        Me.Controls.Add(Me.Bar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WebDesign"
        Me.Text = "Visual Designer"
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents ButtonOK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonCancel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents SF4WebClass1 As SF4FckEditor.FckEditor
End Class
