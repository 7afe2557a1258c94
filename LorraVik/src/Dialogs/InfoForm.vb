Namespace Dialogs

    ''' <summary>
    ''' The "please wait" window: shown with Show while long work runs on the UI thread, and closed
    ''' by the caller when the work is done. The caption is its title and first line, the text the
    ''' line below. SetText changes both and repaints at once, since no messages are pumped while
    ''' the work runs.
    ''' </summary>
    Partial Public Class InfoForm

        Public Sub New(ByVal _caption As String, Optional ByVal _text As String = "", Optional ByVal _owner As System.Windows.Forms.Form = Nothing)
            MyBase.New()
            InitializeComponent()
            ' Owned by the calling form, the window stays in front of it.
            Me.Owner = _owner
            SetText(_caption, _text)
        End Sub

        Public Sub SetText(ByVal _caption As String, ByVal _text As String)
            Me.Text = _caption
            Me.label_caption.Text = _caption
            Me.label_text.Text = _text
            Me.Refresh()
        End Sub

    End Class

End Namespace
