Imports DevComponents.DotNetBar

''' <summary>
''' Central place for all dialogs, so their look and behaviour can be changed here.
''' </summary>
Module SFASK

    '
    ' VB Proc -> Probably would like to use this proc instead of MsgBox() or 
    ' Windows.Forms.MessageBox.Show(, , , ).  This way all the questions ask 
    ' and answered would be in this code module.  To update, change or otherwise
    ' re-writing this set of procs can be done here.
    '

    Public Function AskQuestion(ByVal _Message As String, ByVal _caption As String, ByVal _buttons As MessageBoxButtons) As DialogResult
        ' Returns the button the user pressed, e.g. DialogResult.OK.
        Return MessageBoxEx.Show(_Message, _caption, _buttons)
    End Function
    Public Function AskQuestion(ByVal _Message As String, ByVal _caption As String) As DialogResult
        Return MessageBoxEx.Show(_Message, _caption)
    End Function
    Public Function AskQuestion(ByVal _Message As String) As DialogResult
        Return MessageBoxEx.Show(_Message)
    End Function
    Public Function AskQuestion(ByVal _Message As String, ByVal _caption As String, ByVal _buttons As MessageBoxButtons, ByVal _icon As MessageBoxIcon) As DialogResult
        Return MessageBoxEx.Show(_Message, _caption, _buttons, _icon)
    End Function
    Public Function AskQuestion(ByVal _Message As String, ByVal _caption As String, ByVal _buttons As MessageBoxButtons, ByVal _icon As MessageBoxIcon, ByVal _defaultButton As MessageBoxDefaultButton) As DialogResult
        Return MessageBoxEx.Show(_Message, _caption, _buttons, _icon, _defaultButton)
    End Function
    Public Function AskQuestion(ByVal _Message As String, ByVal _caption As String, ByVal _buttons As MessageBoxButtons, ByVal _icon As MessageBoxIcon, ByVal _defaultButton As MessageBoxDefaultButton, ByVal _options As MessageBoxOptions) As DialogResult
        ' This overload alone uses the Windows Forms MessageBox instead of MessageBoxEx, since it
        ' passes MessageBoxOptions through.
        Return MessageBox.Show(_Message, _caption, _buttons, _icon, _defaultButton, _options)
    End Function
End Module
