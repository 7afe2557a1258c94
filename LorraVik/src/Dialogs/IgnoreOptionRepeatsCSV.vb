' Warning dialog for a product with a repeated option name: SetProductName fills in the message
' before it is shown, and after it closes, GetRepeatStatus returns the ignore checkbox state.
Option Explicit On
Option Strict On

Namespace Dialogs

    Partial Public Class IgnoreOptionRepeatsCSV
        ''' <summary>
        ''' SetProductName replaces the PARSEPRODUCTNAME placeholder, so product Mug gives "...for
        ''' product 'Mug'...".
        ''' </summary>
        Private labelMessage As String = "Repeated option name for product 'PARSEPRODUCTNAME'. The second one has been discarded"

        Private Sub okButton_Click(ByVal sender As System.Object, _
         ByVal e As System.EventArgs)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub

        Friend Sub SetProductName(ByVal _productName As String)
            label_message1.Text = labelMessage.Replace("PARSEPRODUCTNAME", _productName)
        End Sub

        Friend Function GetRepeatStatus() As Boolean
            Return Me.checkIgnore.Checked
        End Function

    End Class

End Namespace
