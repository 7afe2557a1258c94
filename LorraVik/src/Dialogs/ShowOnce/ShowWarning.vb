' Shows a warning with two message lines and a "show again" checkbox. The constructor builds the
' controls, applies localized captions and hides label borders. Callers can fill the messages and
' title through SetValues, then read the checkbox afterwards.
Namespace Dialogs.ShowOnce
    Public Class ShowWarning

        Public Sub New()


            MyBase.New()

            InitializeComponent()
            ' Must follow InitializeComponent so the localized texts replace the designer
            ' defaults.
            Me.InitializeComponent2()

            Me.label_message1.BorderStyle = BorderStyle.None
            Me.label_message2.BorderStyle = BorderStyle.None

        End Sub

        Friend Sub InitializeComponent2()

            Me.Text = SF4BaseForm.languageClass.GetXmlNodeText("/language/show_once_dialogs/auto_shop_load", "shop_selector", "form_name")
            Me.buttonOk.text = SF4BaseForm.languageClass.GetXmlNodeText("/language/show_once_dialogs/button_ok", "shop_selector", "")
            Me.checkShowAgain.Text = SF4BaseForm.languageClass.GetXmlNodeText("/language/show_once_dialogs/check_warning", "shop_selector", "")

        End Sub

        Friend Sub SetValues(ByVal _message1 As String, ByVal _message2 As String)

            Me.label_message1.Text = _message1
            Me.label_message2.Text = _message2

        End Sub

        Friend Sub SetValues(ByVal _name As String, ByVal _message1 As String, ByVal _message2 As String)

            ' Replaces the localized title set in the constructor.
            Me.Text = _name
            Me.label_message1.Text = _message1
            Me.label_message2.Text = _message2

        End Sub

        Friend Function GetCheckShowAgainStatus() As Boolean

            Return Me.checkShowAgain.Checked

        End Function


        Private Sub buttonOk_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles buttonOk.Click

            Me.DialogResult = DialogResult.OK
            Me.Close()

        End Sub

    End Class
End Namespace
