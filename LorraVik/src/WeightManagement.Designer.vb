<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeightManagement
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
        Me.SF4_GroupBox1 = New LorraVik.Controls.SF4_GroupBox
        Me.buttonAdd = New LorraVik.SF4_Button(Me.components)
        Me.buttonEdit = New LorraVik.SF4_Button(Me.components)
        Me.buttonDelete = New LorraVik.SF4_Button(Me.components)
        Me.buttonOK = New LorraVik.SF4_Button(Me.components)
        Me.buttonclose = New LorraVik.SF4_Button(Me.components)
        Me.check_splicing = New LorraVik.Controls.SF4_CheckBox
        Me.SF4_NumericUpDown1 = New LorraVik.Controls.SF4_NumericUpDown
        Me.labeldefault = New LorraVik.Controls.SF4_Label
        Me.DictionaryEdit = New LorraVik.Controls.SF4_Listview
        Me.ColumnKey = New System.Windows.Forms.ColumnHeader
        Me.ColumnDisplayKey = New System.Windows.Forms.ColumnHeader
        Me.ColumnValue = New System.Windows.Forms.ColumnHeader
        Me.SF4_GroupBox1.SuspendLayout()
        CType(Me.SF4_NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SF4_GroupBox1
        '
        Me.SF4_GroupBox1.CanvasColor = System.Drawing.Color.Empty
        Me.SF4_GroupBox1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.SF4_GroupBox1.Controls.Add(Me.buttonAdd)
        Me.SF4_GroupBox1.Controls.Add(Me.buttonEdit)
        Me.SF4_GroupBox1.Controls.Add(Me.buttonDelete)
        Me.SF4_GroupBox1.Controls.Add(Me.buttonOK)
        Me.SF4_GroupBox1.Controls.Add(Me.buttonclose)
        Me.SF4_GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SF4_GroupBox1.Location = New System.Drawing.Point(4, 322)
        Me.SF4_GroupBox1.Name = "SF4_GroupBox1"
        Me.SF4_GroupBox1.Size = New System.Drawing.Size(333, 94)
        Me.SF4_GroupBox1.TabIndex = 9
        Me.SF4_GroupBox1.TabStop = False
        '
        'buttonAdd
        '
        Me.buttonAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonAdd.Enabled = False
        Me.buttonAdd.Location = New System.Drawing.Point(6, 19)
        Me.buttonAdd.Name = "buttonAdd"
        Me.buttonAdd.Size = New System.Drawing.Size(75, 23)
        Me.buttonAdd.TabIndex = 1
        Me.buttonAdd.Text = "&Add"
        '
        'buttonEdit
        '
        Me.buttonEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonEdit.Enabled = False
        Me.buttonEdit.Location = New System.Drawing.Point(87, 19)
        Me.buttonEdit.Name = "buttonEdit"
        Me.buttonEdit.Size = New System.Drawing.Size(75, 23)
        Me.buttonEdit.TabIndex = 2
        Me.buttonEdit.Text = "&Edit"
        '
        'buttonDelete
        '
        Me.buttonDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonDelete.Enabled = False
        Me.buttonDelete.Location = New System.Drawing.Point(168, 19)
        Me.buttonDelete.Name = "buttonDelete"
        Me.buttonDelete.Size = New System.Drawing.Size(75, 23)
        Me.buttonDelete.TabIndex = 3
        Me.buttonDelete.Text = "&Delete"
        '
        'buttonOK
        '
        Me.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonOK.Location = New System.Drawing.Point(165, 63)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 23)
        Me.buttonOK.TabIndex = 4
        Me.buttonOK.Text = "&OK"
        '
        'buttonclose
        '
        Me.buttonclose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonclose.Location = New System.Drawing.Point(246, 63)
        Me.buttonclose.Name = "buttonclose"
        Me.buttonclose.Size = New System.Drawing.Size(75, 23)
        Me.buttonclose.TabIndex = 5
        Me.buttonclose.Text = "&Cancel"
        '
        'check_splicing
        '
        Me.check_splicing.AutoSize = True
        Me.check_splicing.Location = New System.Drawing.Point(17, 44)
        Me.check_splicing.Name = "check_splicing"
        Me.check_splicing.OnPanel = False
        Me.check_splicing.Size = New System.Drawing.Size(99, 17)
        Me.check_splicing.TabIndex = 8
        Me.check_splicing.Text = "Enable Splicing"
        Me.check_splicing.UseFrameWork = False
        Me.check_splicing.UseVisualStyleBackColor = True
        '
        'SF4_NumericUpDown1
        '
        Me.SF4_NumericUpDown1.DecimalPlaces = 2
        Me.SF4_NumericUpDown1.Location = New System.Drawing.Point(205, 27)
        Me.SF4_NumericUpDown1.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.SF4_NumericUpDown1.Name = "SF4_NumericUpDown1"
        Me.SF4_NumericUpDown1.OnPanel = False
        Me.SF4_NumericUpDown1.Size = New System.Drawing.Size(120, 20)
        Me.SF4_NumericUpDown1.TabIndex = 7
        Me.SF4_NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SF4_NumericUpDown1.UseFrameWork = False
        '
        'labeldefault
        '
        Me.labeldefault.Location = New System.Drawing.Point(14, 29)
        Me.labeldefault.Name = "labeldefault"
        Me.labeldefault.Size = New System.Drawing.Size(185, 18)
        Me.labeldefault.TabIndex = 6
        Me.labeldefault.Text = "Default amount for per percentage : "
        '
        'DictionaryEdit
        '
        Me.DictionaryEdit.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnKey, Me.ColumnDisplayKey, Me.ColumnValue})
        Me.DictionaryEdit.Enabled = False
        Me.DictionaryEdit.FullRowSelect = True
        Me.DictionaryEdit.HideSelection = False
        Me.DictionaryEdit.Location = New System.Drawing.Point(17, 67)
        Me.DictionaryEdit.MultiSelect = False
        Me.DictionaryEdit.Name = "DictionaryEdit"
        Me.DictionaryEdit.OnPanel = False
        Me.DictionaryEdit.Size = New System.Drawing.Size(308, 255)
        Me.DictionaryEdit.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.DictionaryEdit.TabIndex = 0
        Me.DictionaryEdit.UseCompatibleStateImageBehavior = False
        Me.DictionaryEdit.UseFrameWork = False
        Me.DictionaryEdit.View = System.Windows.Forms.View.Details
        '
        'ColumnKey
        '
        Me.ColumnKey.Text = "_Key"
        Me.ColumnKey.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnKey.Width = 0
        '
        'ColumnDisplayKey
        '
        Me.ColumnDisplayKey.Text = "Key"
        Me.ColumnDisplayKey.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnDisplayKey.Width = 130
        '
        'ColumnValue
        '
        Me.ColumnValue.Text = "_value"
        Me.ColumnValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnValue.Width = 174
        '
        'WeightManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(341, 418)
        Me.ControlBox = False
        Me.Controls.Add(Me.SF4_GroupBox1)
        Me.Controls.Add(Me.check_splicing)
        Me.Controls.Add(Me.SF4_NumericUpDown1)
        Me.Controls.Add(Me.labeldefault)
        Me.Controls.Add(Me.DictionaryEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "WeightManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.SF4_GroupBox1.ResumeLayout(False)
        CType(Me.SF4_NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DictionaryEdit As LorraVik.Controls.SF4_Listview
    Friend WithEvents buttonAdd As SF4_Button
    Friend WithEvents buttonEdit As SF4_Button
    Friend WithEvents buttonDelete As SF4_Button
    Friend WithEvents buttonOK As SF4_Button
    Friend WithEvents buttonclose As SF4_Button
    Friend WithEvents ColumnKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents labeldefault As LorraVik.Controls.SF4_Label
    Friend WithEvents SF4_NumericUpDown1 As LorraVik.Controls.SF4_NumericUpDown
    Friend WithEvents check_splicing As LorraVik.Controls.SF4_CheckBox
    Friend WithEvents SF4_GroupBox1 As LorraVik.Controls.SF4_GroupBox
    Friend WithEvents ColumnDisplayKey As System.Windows.Forms.ColumnHeader

End Class
