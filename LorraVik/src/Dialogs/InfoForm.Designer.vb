Namespace Dialogs

    Partial Public Class InfoForm
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Private label_caption As LorraVik.Controls.SF4_Label
        Private label_text As LorraVik.Controls.SF4_Label
        Private components As System.ComponentModel.IContainer

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.label_caption = New LorraVik.Controls.SF4_Label
            Me.label_text = New LorraVik.Controls.SF4_Label
            Me.SuspendLayout()
            '
            'label_caption
            '
            Me.label_caption.BackColor = System.Drawing.Color.Transparent
            Me.label_caption.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.label_caption.Location = New System.Drawing.Point(16, 16)
            Me.label_caption.Name = "label_caption"
            Me.label_caption.Size = New System.Drawing.Size(288, 20)
            Me.label_caption.TabIndex = 0
            Me.label_caption.Text = "#Please Wait#"
            '
            'label_text
            '
            Me.label_text.AutoEllipsis = True
            Me.label_text.BackColor = System.Drawing.Color.Transparent
            Me.label_text.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.label_text.Location = New System.Drawing.Point(16, 42)
            Me.label_text.Name = "label_text"
            Me.label_text.Size = New System.Drawing.Size(288, 32)
            Me.label_text.TabIndex = 1
            '
            'InfoForm
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(320, 86)
            Me.ControlBox = False
            Me.Controls.Add(Me.label_text)
            Me.Controls.Add(Me.label_caption)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "InfoForm"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "#Please Wait#"
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
