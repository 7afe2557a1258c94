Namespace Dialogs
Partial Class CustomLinkDelete
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private columnHeader7 As System.Windows.Forms.ColumnHeader
    Private columnHeader6 As System.Windows.Forms.ColumnHeader
    Private label_links_chosen As LorraVik.Controls.SF4_Label
    Private buttonCancel As LorraVik.Controls.SF4_Button
    Private panel2 As System.Windows.Forms.Panel
    Private numLabel4Links As LorraVik.Controls.SF4_Label
    Private numLabel3Links As LorraVik.Controls.SF4_Label
    Private numLabel6Links As LorraVik.Controls.SF4_Label
    Private numLabel5Links As LorraVik.Controls.SF4_Label
    Private numLabel8Links As LorraVik.Controls.SF4_Label
    Private numLabel7Links As LorraVik.Controls.SF4_Label
    Private numLabel10Links As LorraVik.Controls.SF4_Label
    Private numLabel9Links As LorraVik.Controls.SF4_Label
    Private numLabel2Links As LorraVik.Controls.SF4_Label
    Private numLabel1Links As LorraVik.Controls.SF4_Label
    Private columnLinkItemDelete As System.Windows.Forms.ColumnHeader
    Private columnLinksToDelete As System.Windows.Forms.ColumnHeader
    Private WithEvents list_chosen_links_delete_form As System.Windows.Forms.ListView
    Private WithEvents buttonDeleteSelected As LorraVik.Controls.SF4_Button
    Private WithEvents buttonSelectAll As LorraVik.Controls.SF4_Button
    Private WithEvents buttonDeselect As LorraVik.Controls.SF4_Button
    Private WithEvents buttonApply As LorraVik.Controls.SF4_Button

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.Container = Nothing

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.columnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.buttonApply = New LorraVik.Controls.SF4_Button
        Me.buttonDeselect = New LorraVik.Controls.SF4_Button
        Me.label_links_chosen = New LorraVik.Controls.SF4_Label
        Me.buttonDeleteSelected = New LorraVik.Controls.SF4_Button
        Me.buttonCancel = New LorraVik.Controls.SF4_Button
        Me.panel2 = New System.Windows.Forms.Panel
        Me.list_chosen_links_delete_form = New System.Windows.Forms.ListView
        Me.columnLinkItemDelete = New System.Windows.Forms.ColumnHeader
        Me.columnLinksToDelete = New System.Windows.Forms.ColumnHeader
        Me.numLabel4Links = New LorraVik.Controls.SF4_Label
        Me.numLabel3Links = New LorraVik.Controls.SF4_Label
        Me.numLabel6Links = New LorraVik.Controls.SF4_Label
        Me.numLabel5Links = New LorraVik.Controls.SF4_Label
        Me.numLabel8Links = New LorraVik.Controls.SF4_Label
        Me.numLabel7Links = New LorraVik.Controls.SF4_Label
        Me.numLabel10Links = New LorraVik.Controls.SF4_Label
        Me.numLabel9Links = New LorraVik.Controls.SF4_Label
        Me.numLabel2Links = New LorraVik.Controls.SF4_Label
        Me.numLabel1Links = New LorraVik.Controls.SF4_Label
        Me.buttonSelectAll = New LorraVik.Controls.SF4_Button
        Me.panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'columnHeader7
        '
        Me.columnHeader7.Text = "Links To"
        Me.columnHeader7.Width = 145
        '
        'columnHeader6
        '
        Me.columnHeader6.Text = "Link Item"
        Me.columnHeader6.Width = 125
        '
        'buttonApply
        '
        Me.buttonApply.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonApply.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.buttonApply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonApply.Location = New System.Drawing.Point(328, 225)
        Me.buttonApply.Name = "buttonApply"
        Me.buttonApply.OnPanel = False
        Me.buttonApply.Size = New System.Drawing.Size(84, 24)
        Me.buttonApply.TabIndex = 115
        Me.buttonApply.text = "Apply"
        '
        'buttonDeselect
        '
        Me.buttonDeselect.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonDeselect.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.buttonDeselect.Location = New System.Drawing.Point(92, 225)
        Me.buttonDeselect.Name = "buttonDeselect"
        Me.buttonDeselect.OnPanel = False
        Me.buttonDeselect.Size = New System.Drawing.Size(84, 24)
        Me.buttonDeselect.TabIndex = 114
        Me.buttonDeselect.text = "D&eselect All"
        '
        'label_links_chosen
        '
        Me.label_links_chosen.BackColor = System.Drawing.Color.Transparent
        Me.label_links_chosen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_links_chosen.Location = New System.Drawing.Point(8, 15)
        Me.label_links_chosen.Name = "label_links_chosen"
        Me.label_links_chosen.Size = New System.Drawing.Size(489, 17)
        Me.label_links_chosen.TabIndex = 113
        Me.label_links_chosen.Text = "Chosen Links (Maximum of 10 items)"
        '
        'buttonDeleteSelected
        '
        Me.buttonDeleteSelected.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonDeleteSelected.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.buttonDeleteSelected.Location = New System.Drawing.Point(8, 225)
        Me.buttonDeleteSelected.Name = "buttonDeleteSelected"
        Me.buttonDeleteSelected.OnPanel = False
        Me.buttonDeleteSelected.Size = New System.Drawing.Size(84, 24)
        Me.buttonDeleteSelected.TabIndex = 2
        Me.buttonDeleteSelected.text = "&Delete Selected"
        '
        'buttonCancel
        '
        Me.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonCancel.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(413, 225)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.OnPanel = False
        Me.buttonCancel.Size = New System.Drawing.Size(84, 24)
        Me.buttonCancel.TabIndex = 4
        Me.buttonCancel.text = "&Cancel"
        '
        'panel2
        '
        Me.panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel2.Controls.Add(Me.list_chosen_links_delete_form)
        Me.panel2.Location = New System.Drawing.Point(7, 39)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(488, 176)
        Me.panel2.TabIndex = 112
        '
        'list_chosen_links_delete_form
        '
        Me.list_chosen_links_delete_form.AllowDrop = True
        Me.list_chosen_links_delete_form.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.list_chosen_links_delete_form.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnLinkItemDelete, Me.columnLinksToDelete})
        Me.list_chosen_links_delete_form.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.list_chosen_links_delete_form.FullRowSelect = True
        Me.list_chosen_links_delete_form.GridLines = True
        Me.list_chosen_links_delete_form.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.list_chosen_links_delete_form.HideSelection = False
        Me.list_chosen_links_delete_form.Location = New System.Drawing.Point(16, 0)
        Me.list_chosen_links_delete_form.Name = "list_chosen_links_delete_form"
        Me.list_chosen_links_delete_form.Size = New System.Drawing.Size(488, 176)
        Me.list_chosen_links_delete_form.TabIndex = 6
        Me.list_chosen_links_delete_form.Tag = "s29a"
        Me.list_chosen_links_delete_form.UseCompatibleStateImageBehavior = False
        Me.list_chosen_links_delete_form.View = System.Windows.Forms.View.Details
        '
        'columnLinkItemDelete
        '
        Me.columnLinkItemDelete.Text = "Link Item"
        Me.columnLinkItemDelete.Width = 331
        '
        'columnLinksToDelete
        '
        Me.columnLinksToDelete.Text = "Links To"
        Me.columnLinksToDelete.Width = 144
        '
        'numLabel4Links
        '
        Me.numLabel4Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel4Links.Location = New System.Drawing.Point(0, 107)
        Me.numLabel4Links.Name = "numLabel4Links"
        Me.numLabel4Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel4Links.TabIndex = 10
        Me.numLabel4Links.Text = "4"
        '
        'numLabel3Links
        '
        Me.numLabel3Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel3Links.Location = New System.Drawing.Point(0, 91)
        Me.numLabel3Links.Name = "numLabel3Links"
        Me.numLabel3Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel3Links.TabIndex = 9
        Me.numLabel3Links.Text = "3"
        '
        'numLabel6Links
        '
        Me.numLabel6Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel6Links.Location = New System.Drawing.Point(0, 139)
        Me.numLabel6Links.Name = "numLabel6Links"
        Me.numLabel6Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel6Links.TabIndex = 8
        Me.numLabel6Links.Text = "6"
        '
        'numLabel5Links
        '
        Me.numLabel5Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel5Links.Location = New System.Drawing.Point(0, 123)
        Me.numLabel5Links.Name = "numLabel5Links"
        Me.numLabel5Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel5Links.TabIndex = 7
        Me.numLabel5Links.Text = "5"
        '
        'numLabel8Links
        '
        Me.numLabel8Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel8Links.Location = New System.Drawing.Point(0, 169)
        Me.numLabel8Links.Name = "numLabel8Links"
        Me.numLabel8Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel8Links.TabIndex = 6
        Me.numLabel8Links.Text = "8"
        '
        'numLabel7Links
        '
        Me.numLabel7Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel7Links.Location = New System.Drawing.Point(0, 155)
        Me.numLabel7Links.Name = "numLabel7Links"
        Me.numLabel7Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel7Links.TabIndex = 5
        Me.numLabel7Links.Text = "7"
        '
        'numLabel10Links
        '
        Me.numLabel10Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel10Links.Location = New System.Drawing.Point(0, 201)
        Me.numLabel10Links.Name = "numLabel10Links"
        Me.numLabel10Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel10Links.TabIndex = 4
        Me.numLabel10Links.Text = "10"
        '
        'numLabel9Links
        '
        Me.numLabel9Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel9Links.Location = New System.Drawing.Point(0, 185)
        Me.numLabel9Links.Name = "numLabel9Links"
        Me.numLabel9Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel9Links.TabIndex = 3
        Me.numLabel9Links.Text = "9"
        '
        'numLabel2Links
        '
        Me.numLabel2Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel2Links.Location = New System.Drawing.Point(0, 75)
        Me.numLabel2Links.Name = "numLabel2Links"
        Me.numLabel2Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel2Links.TabIndex = 2
        Me.numLabel2Links.Text = "2"
        '
        'numLabel1Links
        '
        Me.numLabel1Links.BackColor = System.Drawing.Color.Transparent
        Me.numLabel1Links.Location = New System.Drawing.Point(0, 59)
        Me.numLabel1Links.Name = "numLabel1Links"
        Me.numLabel1Links.Size = New System.Drawing.Size(24, 16)
        Me.numLabel1Links.TabIndex = 0
        Me.numLabel1Links.Text = "1"
        '
        'buttonSelectAll
        '
        Me.buttonSelectAll.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.buttonSelectAll.ColorScheme.DockSiteBackColorGradientAngle = 0
        Me.buttonSelectAll.Location = New System.Drawing.Point(176, 225)
        Me.buttonSelectAll.Name = "buttonSelectAll"
        Me.buttonSelectAll.OnPanel = False
        Me.buttonSelectAll.Size = New System.Drawing.Size(84, 24)
        Me.buttonSelectAll.TabIndex = 3
        Me.buttonSelectAll.text = "&Select All"
        '
        'CustomLinkDelete
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(503, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.label_links_chosen)
        Me.Controls.Add(Me.buttonApply)
        Me.Controls.Add(Me.buttonCancel)
        Me.Controls.Add(Me.buttonDeselect)
        Me.Controls.Add(Me.buttonSelectAll)
        Me.Controls.Add(Me.buttonDeleteSelected)
        Me.Controls.Add(Me.numLabel10Links)
        Me.Controls.Add(Me.numLabel1Links)
        Me.Controls.Add(Me.numLabel2Links)
        Me.Controls.Add(Me.numLabel3Links)
        Me.Controls.Add(Me.numLabel4Links)
        Me.Controls.Add(Me.numLabel5Links)
        Me.Controls.Add(Me.numLabel6Links)
        Me.Controls.Add(Me.numLabel7Links)
        Me.Controls.Add(Me.numLabel8Links)
        Me.Controls.Add(Me.numLabel9Links)
        Me.Controls.Add(Me.panel2)
        Me.Name = "CustomLinkDelete"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Confirm Link Delete"
        Me.panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
