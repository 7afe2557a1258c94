<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportExport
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportExport))
        Me.ButtonCancel = New LorraVik.SF4_Button(Me.components)
        Me.ButtonOK = New LorraVik.SF4_Button(Me.components)
        Me.RadExportCategories = New LorraVik.Controls.SF4_RadioButton
        Me.RadExportProduct = New LorraVik.Controls.SF4_RadioButton
        Me.RadImportCategories = New LorraVik.Controls.SF4_RadioButton
        Me.RadImportProduct = New LorraVik.Controls.SF4_RadioButton
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(422, 137)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "&Cancel"
        '
        'ButtonOK
        '
        Me.ButtonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(341, 137)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "&OK"
        '
        'RadExportCategories
        '
        Me.RadExportCategories.AutoSize = True
        Me.RadExportCategories.Location = New System.Drawing.Point(27, 100)
        Me.RadExportCategories.Name = "RadExportCategories"
        Me.RadExportCategories.OnPanel = False
        Me.RadExportCategories.Size = New System.Drawing.Size(108, 17)
        Me.RadExportCategories.TabIndex = 3
        Me.RadExportCategories.Text = "Export Categories"
        Me.RadExportCategories.UseFrameWork = False
        Me.RadExportCategories.UseVisualStyleBackColor = True
        '
        'RadExportProduct
        '
        Me.RadExportProduct.AutoSize = True
        Me.RadExportProduct.Location = New System.Drawing.Point(27, 76)
        Me.RadExportProduct.Name = "RadExportProduct"
        Me.RadExportProduct.OnPanel = False
        Me.RadExportProduct.Size = New System.Drawing.Size(100, 17)
        Me.RadExportProduct.TabIndex = 2
        Me.RadExportProduct.Text = "Export Products"
        Me.RadExportProduct.UseFrameWork = False
        Me.RadExportProduct.UseVisualStyleBackColor = True
        '
        'RadImportCategories
        '
        Me.RadImportCategories.AutoSize = True
        Me.RadImportCategories.Location = New System.Drawing.Point(27, 52)
        Me.RadImportCategories.Name = "RadImportCategories"
        Me.RadImportCategories.OnPanel = False
        Me.RadImportCategories.Size = New System.Drawing.Size(107, 17)
        Me.RadImportCategories.TabIndex = 1
        Me.RadImportCategories.Text = "Import Categories"
        Me.RadImportCategories.UseFrameWork = False
        Me.RadImportCategories.UseVisualStyleBackColor = True
        '
        'RadImportProduct
        '
        Me.RadImportProduct.AutoSize = True
        Me.RadImportProduct.Checked = True
        Me.RadImportProduct.Location = New System.Drawing.Point(27, 28)
        Me.RadImportProduct.Name = "RadImportProduct"
        Me.RadImportProduct.OnPanel = False
        Me.RadImportProduct.Size = New System.Drawing.Size(99, 17)
        Me.RadImportProduct.TabIndex = 0
        Me.RadImportProduct.TabStop = True
        Me.RadImportProduct.Text = "Import Products"
        Me.RadImportProduct.UseFrameWork = False
        Me.RadImportProduct.UseVisualStyleBackColor = True
        '
        'ImportExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 172)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.RadExportCategories)
        Me.Controls.Add(Me.RadExportProduct)
        Me.Controls.Add(Me.RadImportCategories)
        Me.Controls.Add(Me.RadImportProduct)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ImportExport"
        Me.Text = "Shop Item Maintenance"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadImportProduct As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents RadImportCategories As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents RadExportProduct As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents RadExportCategories As LorraVik.Controls.SF4_RadioButton
    Friend WithEvents ButtonOK As LorraVik.SF4_Button
    Friend WithEvents ButtonCancel As LorraVik.SF4_Button

End Class
