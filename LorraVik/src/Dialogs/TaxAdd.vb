Imports SF4Library
Imports System.Text
Imports System.Globalization
Imports LorraVik.Controls

Namespace Dialogs
Public Class TaxAdd

    ''' <summary>
    ''' Starts in add mode, and setDetails switches it to update mode. Both buttons start disabled
    ''' until a key in the name box or a rate change enables them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Initialize dialog box 
        Myname.Text = "[New Tax Item]"
        ' Selecting the placeholder lets the first keystroke replace it.
        Myname.SelectAll()
        Myname.Focus()

        ' Add event Handlers
        AddHandler Myname.KeyUp, AddressOf name_KeyUp
        AddHandler rate.ValueChanged, AddressOf rate_ValueChanged
        AddHandler rate.KeyUp, AddressOf rate_KeyUp
    End Sub

    Private Sub rate_KeyUp(ByVal sender As Object, ByVal args As KeyEventArgs)

        ' This event handler performs an error check
        ' to determine whether to shut off the
        ' okButton and updateButton controls. It
        ' checks to make certain there is nothing in 
        ' the name fields that triggers an error.
        If errorProvider1.GetError(Myname) = "" Then
            ' The buttons follow only the name's error state, so any rate value is accepted here.
            okButton.Enabled = True
            updateButton.Enabled = True
        Else
            okButton.Enabled = False
            updateButton.Enabled = False
        End If
        Return

    End Sub

    Private Sub name_KeyUp(ByVal sender As Object, ByVal args As KeyEventArgs)

        ' Ensure the KeyEventArgs object is not null
        If Myname.Text = "" OrElse args Is Nothing Then
            If Myname.Text = "" Then errorProvider1.SetError(Myname, "Tax add")
            okButton.Enabled = False
            updateButton.Enabled = False
            Return
        End If

        ' Determine if the user understands that
        ' this is not the place to add a new
        ' measurement item. This is done first, because
        ' we do not allow the user to use this dialog to
        ' add multiple line items to the list.
        ' If they add an encumbrance, we find and terminate
        ' the quotes since a name item value cannot contain a
        ' quote.
        If args.KeyCode = System.Windows.Forms.Keys.D2 AndAlso args.Shift = True Then
            ' Shift+2 is taken as a typed quote. The error stays set until a key up finds no
            ' quote, and while it is set the rate handlers keep the buttons disabled.
            errorProvider1.SetError(Myname, "Tax add")
            Return
        End If

        If Myname.Text.IndexOf("""") = -1 Then
            ' No quote characters exist so we
            ' can reset all the control buttons.
            errorProvider1.SetError(Myname, "")
            okButton.Enabled = True
            updateButton.Enabled = True
        Else
            ' Quote characters exist within the string, so
            ' disable the buttons until only valid characters 
            ' exist within the input.
            errorProvider1.SetError(Myname, "Tax add")
            okButton.Enabled = False
            updateButton.Enabled = False
        End If

        ' Allow for the use of the Enter key to trigger
        ' the okButton_Click method.
        If args.KeyCode = System.Windows.Forms.Keys.Enter AndAlso okButton.Enabled = True Then
            ' Setting DialogResult on a modal form closes it, and ShowDialog returns OK.
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub rate_ValueChanged(ByVal sender As Object, ByVal args As EventArgs)

        ' This event handler Performs an error check
        ' to determine whether to shut off the
        ' okButton and updateButton controls. It
        ' checks to make certain there is nothing in 
        ' the name fields that triggers an error.
        If errorProvider1.GetError(Myname) = "" Then
            okButton.Enabled = True
            updateButton.Enabled = True
        Else
            okButton.Enabled = False
            updateButton.Enabled = False
        End If
        Return

    End Sub

    Private Sub rate_LostFocus(ByVal sender As Object, ByVal args As EventArgs)

        ' Because the object does not handle
        ' "%" characters in the value parameter, we
        ' have to strip the character out because otherwise
        ' the setDetails function call will throw an
        ' exception.
        rate.Text = rate.Text.Replace("%", "")
        rate.Text += "%"

    End Sub

    Friend Function getName() As String
        ' Return to the caller what the user has typed
        ' inside the name textbox.

        Return Myname.Text

    End Function

    ''' <summary>
    ''' The text has no "%" sign and follows the current culture.
    ''' </summary>
    Friend Function getRate() As String
        ' Return to the caller what the rate control
        ' believes is in the dialog.

        Return rate.Value.ToString()

    End Function

    Friend Sub setDetails(ByVal _name As String, ByVal _rate As String)

        ' Set the name and value textboxes based upon
        ' an existing tax item. If the SetData method
        ' has been called, this is an update dialog, so
        ' we can make the updateButton the most accessible
        ' one.

        ' This will keep from letting the validation rules
        ' slow up the procedure.
        RemoveHandler rate.ValueChanged, AddressOf rate_ValueChanged

        ' ValueChanged is detached above so that loading the rate does not toggle the buttons.
        Myname.Text = _name

        ' This processing is done to make sure
        ' the numericUpDown control's NumberDecimalSeparator
        ' value is properly displayed.
        _rate = _rate.Replace("%", "")
        ' For example, "7.5%" becomes "7.50", "7.125" becomes "7.12" (cut off, not rounded), and
        ' "8" stays "8".
        Dim sb As New StringBuilder()
        Dim arr() As String = _rate.Split(Convert.ToChar("."))
        If arr.GetLowerBound(0) = 0 Then
            ' There is a value before the decimal point.
            sb.Append(arr(0))
        End If
        ' Only a single "." is handled. With more than one, nothing after the first is kept.
        If arr.GetUpperBound(0) = 1 Then
            ' We have a value after the decimal point since the
            ' upper bound is 1.
            sb.Append(".")
            If arr(1).Length = 1 Then
                ' Only a single number was returned after the 
                ' decimal point. Since the numericUpDown control
                ' has the DecimalPlaces property set to "2" we
                ' have to add a "0" character to the string
                ' because otherwise the control throws an exception.
                arr(1) += "0"
            End If
            sb.Append(arr(1).Substring(0, 2))
        End If
        rate.Value = Decimal.Parse(sb.ToString(), If(arr.GetUpperBound(0) = 1, CultureInfo.InvariantCulture, CultureInfo.CurrentCulture))
        ' okButton and updateButton share one location, and okButton sits on top because it was
        ' added to the panel first. This call brings Update to the front.
        Me.updateButton.BringToFront()

        ' Let the event firing mechanism begin to operate again.
        AddHandler rate.ValueChanged, AddressOf rate_ValueChanged

        ' Initialize the dialog box with the
        ' details from the existing line item.
        Myname.Focus()
        Myname.SelectAll()

    End Sub

    ''' <summary>
    ''' Closing without setting DialogResult makes ShowDialog return Cancel.
    ''' </summary>
    Private Sub lccancelbutton_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles lccancelbutton.Click

        Me.Close()

    End Sub

    Private Sub okButton_Click(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles okButton.Click

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub updateButton_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles updateButton.Click

        ' Add and Update both return OK, so the caller tells them apart by whether it called
        ' setDetails.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

End Class
End Namespace
