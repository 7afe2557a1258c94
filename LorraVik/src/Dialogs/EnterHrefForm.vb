Namespace Dialogs

    ''' <summary>
    ''' Asks for an external link: the text shown for it and the address it points to. Add closes
    ''' the dialog with Yes, Cancel with Cancel; both values are given back as typed.
    ''' </summary>
    Partial Public Class EnterHrefForm

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        Public ReadOnly Property HrefText() As String
            Get
                Return Me.text_href_text.Text
            End Get
        End Property

        Public ReadOnly Property HrefLink() As String
            Get
                Return Me.text_href_link.Text
            End Get
        End Property

    End Class

End Namespace
