Namespace Dialogs

    Partial Public Class EditMeta
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Private label_metatitle As LorraVik.Controls.SF4_Label
        Private label_metadescription As LorraVik.Controls.SF4_Label
        Private label_keywords As LorraVik.Controls.SF4_Label
        Private text_metatitle As LorraVik.Controls.SF4_TextBox
        Private text_metadescription As LorraVik.Controls.SF4_TextBox
        Private text_keywords As LorraVik.Controls.SF4_TextBox
        Private buttonOK As LorraVik.Controls.SF4_Button
        Private buttonCancel As LorraVik.Controls.SF4_Button
        Private components As System.ComponentModel.IContainer

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.label_metatitle = New LorraVik.Controls.SF4_Label
            Me.label_metadescription = New LorraVik.Controls.SF4_Label
            Me.label_keywords = New LorraVik.Controls.SF4_Label
            Me.text_metatitle = New LorraVik.Controls.SF4_TextBox
            Me.text_metadescription = New LorraVik.Controls.SF4_TextBox
            Me.text_keywords = New LorraVik.Controls.SF4_TextBox
            Me.buttonOK = New LorraVik.Controls.SF4_Button
            Me.buttonCancel = New LorraVik.Controls.SF4_Button
            Me.SuspendLayout()
            '
            'label_metatitle
            '
            Me.label_metatitle.BackColor = System.Drawing.Color.Transparent
            Me.label_metatitle.Location = New System.Drawing.Point(9, 16)
            Me.label_metatitle.Name = "label_metatitle"
            Me.label_metatitle.Size = New System.Drawing.Size(88, 20)
            Me.label_metatitle.TabIndex = 5
            Me.label_metatitle.Text = "Title"
            '
            'label_metadescription
            '
            Me.label_metadescription.BackColor = System.Drawing.Color.Transparent
            Me.label_metadescription.Location = New System.Drawing.Point(9, 42)
            Me.label_metadescription.Name = "label_metadescription"
            Me.label_metadescription.Size = New System.Drawing.Size(88, 20)
            Me.label_metadescription.TabIndex = 6
            Me.label_metadescription.Text = "Description"
            '
            'label_keywords
            '
            Me.label_keywords.BackColor = System.Drawing.Color.Transparent
            Me.label_keywords.Location = New System.Drawing.Point(9, 110)
            Me.label_keywords.Name = "label_keywords"
            Me.label_keywords.Size = New System.Drawing.Size(88, 20)
            Me.label_keywords.TabIndex = 7
            Me.label_keywords.Text = "Keywords"
            '
            'text_metatitle
            '
            Me.text_metatitle.Location = New System.Drawing.Point(97, 13)
            Me.text_metatitle.Name = "text_metatitle"
            Me.text_metatitle.OnPanel = False
            Me.text_metatitle.Size = New System.Drawing.Size(320, 20)
            Me.text_metatitle.TabIndex = 0
            '
            'text_metadescription
            '
            Me.text_metadescription.Location = New System.Drawing.Point(97, 39)
            Me.text_metadescription.Multiline = True
            Me.text_metadescription.Name = "text_metadescription"
            Me.text_metadescription.OnPanel = False
            Me.text_metadescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.text_metadescription.Size = New System.Drawing.Size(320, 62)
            Me.text_metadescription.TabIndex = 1
            '
            'text_keywords
            '
            Me.text_keywords.Location = New System.Drawing.Point(97, 107)
            Me.text_keywords.Multiline = True
            Me.text_keywords.Name = "text_keywords"
            Me.text_keywords.OnPanel = False
            Me.text_keywords.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.text_keywords.Size = New System.Drawing.Size(320, 62)
            Me.text_keywords.TabIndex = 2
            '
            'buttonOK
            '
            Me.buttonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.buttonOK.Location = New System.Drawing.Point(251, 177)
            Me.buttonOK.Name = "buttonOK"
            Me.buttonOK.OnPanel = False
            Me.buttonOK.Size = New System.Drawing.Size(80, 24)
            Me.buttonOK.TabIndex = 3
            Me.buttonOK.text = "&OK"
            '
            'buttonCancel
            '
            Me.buttonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.buttonCancel.Location = New System.Drawing.Point(337, 177)
            Me.buttonCancel.Name = "buttonCancel"
            Me.buttonCancel.OnPanel = False
            Me.buttonCancel.Size = New System.Drawing.Size(80, 24)
            Me.buttonCancel.TabIndex = 4
            Me.buttonCancel.text = "&Cancel"
            '
            'EditMeta
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.CancelButton = Me.buttonCancel
            Me.ClientSize = New System.Drawing.Size(428, 210)
            Me.ControlBox = False
            Me.Controls.Add(Me.text_metatitle)
            Me.Controls.Add(Me.text_metadescription)
            Me.Controls.Add(Me.text_keywords)
            Me.Controls.Add(Me.buttonOK)
            Me.Controls.Add(Me.buttonCancel)
            Me.Controls.Add(Me.label_metatitle)
            Me.Controls.Add(Me.label_metadescription)
            Me.Controls.Add(Me.label_keywords)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "EditMeta"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Edit Meta Data"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class

End Namespace
