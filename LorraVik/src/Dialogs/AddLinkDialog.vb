Namespace Dialogs
Public Class AddLinkDialog

    Public Sub New()
        InitializeComponent()

        ' Both text boxes share one KeyUp handler, so validation and Enter-to-close behave the
        ' same in each; the focus handlers only move the caret.
        AddHandler urlText.GotFocus, AddressOf urlText_GotFocus
        AddHandler urlText.KeyUp, AddressOf text_KeyUp

        AddHandler linkText.GotFocus, AddressOf linkText_GotFocus
        AddHandler linkText.KeyUp, AddressOf text_KeyUp
    End Sub

    ''' <summary>
    ''' Runs for both text boxes, so OK reflects only the box that raised the event: enabled when it
    ''' is non-empty and has no double quote.
    ''' </summary>
    Private Sub text_KeyUp(ByVal sender As Object, ByVal args As KeyEventArgs)
        Dim control As TextBox = CType(sender, TextBox)
        ' Clearing either box disables OK at once, whatever the other box holds.
        If control.Text = "" OrElse args Is Nothing Then
            okButton.Enabled = False
            Exit Sub
        End If

        ' Shift+2 marks the box invalid and returns without changing OK.
        If args.KeyCode = System.Windows.Forms.Keys.D2 AndAlso args.Shift Then
            errorProvider1.SetError(control, "Invalid character")
            Exit Sub
        End If

        If control.Text.IndexOf("""") = -1 Then
            errorProvider1.SetError(control, "")
            ' Width goes back to 240 once the quote is removed; while a quote is present the box
            ' is 230 wide and OK stays off.
            control.Width = 240
            okButton.Enabled = True
        Else
            control.Width = 230
            okButton.Enabled = False
        End If

        ' Enter closes with OK only if the check above left OK enabled.
        If args.KeyCode = System.Windows.Forms.Keys.Enter AndAlso okButton.Enabled Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub urlText_GotFocus(ByVal sender As Object, ByVal args As EventArgs)
        ' Placing the caret after the last character and scrolling there keeps the end of a long
        ' entry visible when the box is entered.
        urlText.SelectionStart = urlText.Text.Length
        urlText.ScrollToCaret()
    End Sub

    Private Sub linkText_GotFocus(ByVal sender As Object, ByVal args As EventArgs)
        linkText.SelectionStart = linkText.Text.Length
        linkText.ScrollToCaret()
    End Sub

    Friend Function isHTTPLink() As Boolean
        Return typeHTTP.Checked
    End Function

    ''' <summary>
    ''' These return the current control contents as they stand, with no trimming or prefix handling
    ''' beyond what the type handlers did.
    ''' </summary>
    Friend Function getURLText() As String
        Return urlText.Text
    End Function

    Friend Function getLinkText() As String
        Return linkText.Text
    End Function

    ''' <summary>
    ''' Selecting MailTo disables the checkbox, so mail links always return False.
    ''' </summary>
    Friend Function isNewWindow() As Boolean
        Return openWindowCheck.Enabled AndAlso openWindowCheck.Checked
    End Function

    Private Sub typeMAILTO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles typeMAILTO.CheckedChanged
        ' Only the newly checked button acts here; the event raised by unchecking does nothing.
        If typeMAILTO.Checked Then
            openWindowCheck.Enabled = False
            label2.Text = "mailto:"

            If urlText.Text.StartsWith("http://www.") Then
                urlText.Text = urlText.Text.Replace("http://www.", "")
            End If

            If urlText.Text.StartsWith("http://") Then
                urlText.Text = urlText.Text.Replace("http://", "")
            End If
        End If
    End Sub

    Private Sub typeHTTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles typeHTTP.CheckedChanged
        If typeHTTP.Checked Then
            openWindowCheck.Enabled = True
            label2.Text = "http://"

            If Not urlText.Text.StartsWith("http://") Then
                urlText.Text = "http://" + urlText.Text
            End If
        End If
    End Sub
End Class
End Namespace
