Namespace Controls
Partial Public Class SF4_RadioButton

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SF4_RadioButton
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.UseVisualStyleBackColor = False
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
