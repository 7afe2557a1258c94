' Modal dialog closed by the Create button with an OK result, after which the caller reads
' GetWizardChoice to learn which creation option the user selected.
Option Explicit On
Option Strict On

Namespace Dialogs

    Partial Public Class CreateShopChoice

        Friend Sub New()
            MyBase.New()
            InitializeComponent()
            InitializeComponent2()
        End Sub

        Friend Sub InitializeComponent2()
        End Sub

        ''' <summary>
        ''' True only when the wizard radio button is checked; any other selection returns False.
        ''' </summary>
        Friend Function GetWizardChoice() As Boolean
            Return Me.radio_shop_wizard.Checked
        End Function

        Private Sub buttonCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCreate.Click
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub

        Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End Sub

    End Class

End Namespace
