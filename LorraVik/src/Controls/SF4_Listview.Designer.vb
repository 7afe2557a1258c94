Namespace Controls
Partial Class SF4_Listview
    Inherits DevComponents.DotNetBar.Controls.ListViewEx

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SF4_Listview
        '
        Me.HideSelection = False
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
