Namespace Controls
Partial Class SF4_CheckBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SF4_CheckBox
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
