''' <summary>
''' Displays a text message in label1, set at construction and replaceable later through SetMessage.
''' </summary>
Public Class AlertCustom

    Sub New(ByVal _message As String)

        InitializeComponent()

        label1.Text = _message

    End Sub

    Friend Sub SetMessage(ByVal _message As String)

        label1.Text = _message

    End Sub

End Class
