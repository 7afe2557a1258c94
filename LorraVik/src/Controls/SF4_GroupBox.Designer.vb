Namespace Controls
Partial Class SF4_GroupBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SF4_GroupBox
        '
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
