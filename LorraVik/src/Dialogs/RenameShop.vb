' Dialog for entering a new shop name next to the existing one. It enables the Rename button only
' while the entry is non-empty, contains no double quote and differs from the old name. The
' TextChanged and KeyUp handlers both apply this check, and DoError flags a quote through the
' error provider. A one-shot timer, started in the constructor, selects and focuses the new-name
' box. SetValues localises the title and button and preloads a name, and the caller reads the
' result through getName once the dialog closes with OK.
Imports LorraVik.Controls
Namespace Dialogs
Public Class RenameShop
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public Sub New(ByVal _existingName As String)
        Me.InitializeComponent()
        Me.text_old_name.Text = _existingName
        Me.InitializeComponent2()
        ' Handlers are attached only after InitializeComponent, because the text box does not
        ' exist before that call.
        AddHandler text_new_name.TextChanged, AddressOf name_TextChanged
        AddHandler text_new_name.MouseDown, AddressOf name_MouseDown
        AddHandler text_new_name.KeyUp, AddressOf name_KeyUp

        ' Focusing is deferred to the timer's first tick, which disables the timer so the
        ' selection happens only once.
        timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Set by DoError so that KeyUp ignores the next Shift release and leaves the error showing.
    ''' </summary>
    Private showBalloon As Boolean = False

    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
        timer1.Enabled = False
        text_new_name.SelectAll()
        text_new_name.Focus()
    End Sub
    Friend Sub InitializeComponent2()
    End Sub


    Private Sub DoError(ByVal _errorTextCaption As String, ByVal _errorTextContent As String)
        '-----------------------------------------------------
        'Syntax error in text field entry by user
        '-----------------------------------------------------
        errorProvider1.SetError(text_new_name, _errorTextCaption)
        ' The box shrinks to 164 while an error is shown; both handlers restore it to 174 on valid
        ' input.
        text_new_name.Width = 164
        buttonRename.Enabled = False
        showBalloon = True
        '-----------------------------------------------------
    End Sub
    Private Sub bh_Closing(ByVal sender As System.Object, ByVal args As System.ComponentModel.CancelEventArgs)
        args.Cancel = True
    End Sub
    Private errorSpeechMarksCaption As String
    Private errorSpeechMarksContent As String
    Private Sub name_MouseDown(ByVal sender As System.Object, ByVal args As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub name_TextChanged(ByVal sender As System.Object, ByVal args As System.EventArgs)
        '-----------------------------------------------------
        'Text Field changed in some way
        '
        'Does the following
        '
        '   Sanity checks user's current selection
        '-----------------------------------------------------
        If text_new_name.Text = "" OrElse args Is Nothing Then
            buttonRename.Enabled = False
            Exit Sub
        End If

        If text_new_name.Text.IndexOf("""") <> -1 Then
            DoError(errorSpeechMarksCaption, errorSpeechMarksContent)
        Else
            errorProvider1.SetError(text_new_name, "")
            text_new_name.Width = 174
            ' Rename stays disabled when the name is unchanged, for example old "Main" and new
            ' "Main".
            buttonRename.Enabled = (text_new_name.Text <> text_old_name.Text)
        End If
    End Sub
    Private Sub name_KeyUp(ByVal sender As System.Object, ByVal args As System.Windows.Forms.KeyEventArgs)
        '-----------------------------------------------------
        'Runs on any keypress on the textbox
        '
        'If ok to continue then sanity checks user input
        '-----------------------------------------------------
        If text_new_name.Text = "" OrElse args Is Nothing Then
            buttonRename.Enabled = False
            Exit Sub
        End If

        ' Releasing Shift after an error only clears the flag, so the error and the disabled
        ' button remain.
        If args.KeyCode.ToString.Equals("ShiftKey") AndAlso showBalloon = True Then
            showBalloon = False
            Exit Sub
        Else
            If args.KeyCode.ToString.Equals("ShiftKey") Then Exit Sub
        End If

        ' Shift+2 is treated as typing a double quote even before the text is checked.
        If args.KeyCode = System.Windows.Forms.Keys.D2 AndAlso args.Shift = True Then
            DoError(errorSpeechMarksCaption, errorSpeechMarksContent)
        ElseIf text_new_name.Text.IndexOf("""") <> -1 Then
            DoError(errorSpeechMarksCaption, errorSpeechMarksContent)
        Else
            errorProvider1.SetError(text_new_name, "")
            text_new_name.Width = 174
            buttonRename.Enabled = (text_new_name.Text <> text_old_name.Text)
            ' Enter on a valid name closes the dialog exactly as the Rename button does; the click
            ' handler does not read its arguments, so Nothing is passed.
            If args.KeyCode = System.Windows.Forms.Keys.Enter AndAlso buttonRename.Enabled = True Then buttonOk_Click(Nothing, Nothing)
        End If

    End Sub
    Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub buttonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonRename.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Friend Sub SetValues(ByVal _name As String, ByVal _adjustment As String)
        '-----------------------------------------------------
        'Set the form title and the button text
        '-----------------------------------------------------
        Me.Text = SF4BaseForm.languageClass.GetXmlNodeText("/language", "RenameShop", "form_name") & _
        " - " & SF4BaseForm.languageClass.GetXmlNodeText("/language/text_title_update", "RenameShop", "") & " - " & _name
        Me.buttonRename.text = SF4BaseForm.languageClass.GetXmlNodeText("/language/buttons/update", "RenameShop", "")

        text_new_name.Text = _name
        text_new_name.SelectAll()
        text_new_name.Select()
        buttonRename.Enabled = False
    End Sub
    ''' <summary>
    ''' Returns the box contents as typed, without trimming; it is meant to be read after the dialog
    ''' returns OK.
    ''' </summary>
    Friend Function getName() As String
        '-----------------------------------------------------
        'Get shop name from the textbox
        '-----------------------------------------------------
        Return text_new_name.Text
    End Function

    Private Sub myXPButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Returns focus to the name box.
        text_new_name.Focus()
    End Sub
End Class
End Namespace
