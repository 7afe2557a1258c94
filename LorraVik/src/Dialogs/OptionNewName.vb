' Asks for a new option name, prefilled with a placeholder, or renames an existing option when
' setValues is called, which relabels the button and the title. Each key release re-validates the
' name: an empty name or a double quote disables Create, and Enter with Create enabled sets
' DialogResult to OK. The caller reads the result through getName.
Imports System.Windows.Forms

Namespace Dialogs
    Public Class OptionNewName
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Sub New()

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            AddHandler myname.KeyUp, AddressOf name_KeyUp

            myname.Text = "[New Shop Option]"
            ' Selecting the placeholder lets the first keystroke replace it.
            myname.SelectAll()
            myname.Focus()
        End Sub

        Private Sub name_KeyUp(ByVal sender As System.Object, ByVal args As System.Windows.Forms.KeyEventArgs)
            If myname.Text = "" OrElse args Is Nothing Then
                buttonCreate.Enabled = False
            Else
                ' Shift+2 only sets the error text; Create keeps whatever state the previous key
                ' left it in.
                If args.KeyCode = System.Windows.Forms.Keys.D2 AndAlso args.Shift Then
                    errorProvider1.SetError(myname, "Option add error")
                ElseIf myname.Text.IndexOf("""") = -1 Then
                    errorProvider1.SetError(myname, "")
                    ' The box is 168 wide while the name is valid and 158 while it contains a
                    ' quote.
                    myname.Width = 168
                    buttonCreate.Enabled = True
                Else
                    myname.Width = 158

                    buttonCreate.Enabled = False
                End If

                If args.KeyCode = System.Windows.Forms.Keys.Enter AndAlso buttonCreate.Enabled Then
                    ' Setting DialogResult on a form shown modally closes it.
                    DialogResult = Windows.Forms.DialogResult.OK
                End If

            End If

        End Sub
        Private Sub rate_ValueChanged(ByVal sender As System.Object, ByVal args As System.EventArgs)

            ' Enables Create whenever myname carries no error message, without checking for empty
            ' text.
            If errorProvider1.GetError(myname) = "" Then
                buttonCreate.Enabled = True
            Else

                buttonCreate.Enabled = False
            End If
        End Sub

        Friend Function getName() As String
            Return myname.Text
        End Function
        ''' <summary>
        ''' Call this before showing the dialog; Create's enabled state is not changed here.
        ''' </summary>
        Friend Sub setValues(ByVal _name As String)
            myname.Text = _name
            buttonCreate.text = "Update"
            Me.Text = "Option Name Update"
        End Sub

        Private Sub cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Close()
        End Sub

        Private Sub buttonCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCreate.Click

        End Sub
    End Class

End Namespace
