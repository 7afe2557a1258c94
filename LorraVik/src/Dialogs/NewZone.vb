' Dialog for entering a new zone name or renaming an existing one, with captions loaded from the
' language resource. The constructor focuses the name box and wires KeyUp to name_KeyUp. That
' handler enables Create only when the text is non-empty, has no double quote and differs from
' legacyName, and it confirms the dialog on Enter. SetName switches the dialog to rename mode and
' records the old name, so it has to be called before the dialog is shown. getName returns the
' entered text afterwards.
Option Explicit On
Option Strict On

Namespace Dialogs

    Partial Public Class NewZone
        'Variable definitions
        Private legacyName As String
        Private errorSpeechMarksCaption As String
        Private errorSpeechMarksContent As String
        Private showBalloon As Boolean = False

        Friend Sub New()
            MyBase.New()
            InitializeComponent()
            InitializeComponent2()

            ' Selecting the whole text lets the first keystroke replace whatever is in the box.
            Me.myname.Focus()
            Me.myname.SelectAll()
            AddHandler Me.myname.KeyUp, AddressOf Me.name_KeyUp
            AddHandler Me.Closing, AddressOf NewZone_Closing
        End Sub

        Friend Sub InitializeComponent2()
            Me.Text = LorraVik.SF4BaseForm.languageClass.GetXmlNodeText("/language", "newzone", "form_name")
            Me.label_zone_name.Text = LorraVik.SF4BaseForm.languageClass.GetXmlNodeText("/language/label_zone_name", "newzone", "")
        End Sub

        Friend Sub SetName(ByVal _inName As String)
            Me.Text = LorraVik.SF4BaseForm.languageClass.GetXmlNodeText("/language", "newzone", "form_name_update") & " - " & _inName
            Me.buttonCancel.text = LorraVik.SF4BaseForm.languageClass.GetXmlNodeText("/language/buttons/cancel", "newzone", "")
            Me.buttonCreate.text = LorraVik.SF4BaseForm.languageClass.GetXmlNodeText("/language/buttons/update", "newzone", "")
            Me.label_zone_name.Text = LorraVik.SF4BaseForm.languageClass.GetXmlNodeText("/language/label_zone_name_update", "newzone", "")
            Me.myname.Text = _inName
            Me.myname.SelectAll()
            Me.myname.Select()
            ' Remembered so that name_KeyUp keeps Create disabled while the text still equals the
            ' current name.
            Me.legacyName = _inName
        End Sub

        Friend Function getName() As String
            Return Me.myname.Text
        End Function

        Private Sub doError(ByVal _errorTextCaption As String, ByVal _errorTextContent As String)
        End Sub

        Private Sub name_KeyUp(ByVal sender As Object, ByVal args As System.Windows.Forms.KeyEventArgs)
            ' An empty name disables Create before any other check runs.
            If Me.myname.Text = "" OrElse args Is Nothing Then
                Me.buttonCreate.Enabled = False
                Return
            End If

            ' Releasing Shift on its own never changes the button state.
            If args.KeyCode.ToString.Equals("ShiftKey") AndAlso showBalloon Then
                showBalloon = False
                Exit Sub
            ElseIf args.KeyCode.ToString.Equals("ShiftKey") Then
                Exit Sub
            End If

            ' Shift with the 2 key goes to doError and returns, leaving Create as it was.
            If args.KeyCode = System.Windows.Forms.Keys.D2 AndAlso args.Shift Then
                Call doError(errorSpeechMarksCaption, errorSpeechMarksContent)
                Exit Sub
            End If

            ' Any double quote in the name is rejected; otherwise the error mark is cleared and
            ' the box width is restored.
            If Me.myname.Text.IndexOf("""") <> -1 Then
                Call doError(errorSpeechMarksCaption, errorSpeechMarksContent)
                Exit Sub
            Else
                Me.errorProvider1.SetError(Me.myname, "")
                Me.myname.Width = 264
            End If
            ' In new-zone mode legacyName is Nothing, which compares as empty, so any non-empty
            ' text enables Create. In rename mode, legacyName North with text North disables it.
            Me.buttonCreate.Enabled = (Me.myname.Text <> Me.legacyName)

            ' Enter confirms only when the checks above have left Create enabled.
            If args.KeyCode = System.Windows.Forms.Keys.Enter AndAlso Me.buttonCreate.Enabled Then
                Call okButton_Click(Nothing, Nothing)
            End If

        End Sub

        Private Sub okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub

        Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End Sub

        Private Sub NewZone_Closing(ByVal sender As Object, ByVal args As System.ComponentModel.CancelEventArgs)
        End Sub

        Private Sub bh_Closing(ByVal sender As Object, ByVal args As System.ComponentModel.CancelEventArgs)
            ' Setting Cancel keeps the form open whenever this handler runs.
            args.Cancel = True
        End Sub

    End Class

End Namespace
