Namespace Dialogs

    ''' <summary>
    ''' Edits an info page's meta data: title, description and keywords. OK closes the dialog with
    ''' OK, Cancel with Cancel; GetMetaData gives the three values back in that order.
    ''' </summary>
    Partial Public Class EditMeta

        Public Sub New(ByVal _title As String, ByVal _description As String, ByVal _keywords As String)
            MyBase.New()
            InitializeComponent()
            Me.text_metatitle.Text = _title
            Me.text_metadescription.Text = _description
            Me.text_keywords.Text = _keywords
        End Sub

        ''' <summary>
        ''' 0 title, 1 description, 2 keywords: the order GetXml.GetMetaForInfopage reads them in.
        ''' </summary>
        Public Function GetMetaData() As String()
            Return New String() {Me.text_metatitle.Text, Me.text_metadescription.Text, Me.text_keywords.Text}
        End Function

    End Class

End Namespace
