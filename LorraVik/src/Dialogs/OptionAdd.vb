' Edits an option's name and its decimal price adjustment in a modal dialog. SetValues loads the
' starting name and rate and keeps them as baselines. After that, the name-box and rate handlers
' keep OK enabled only while the name is non-empty, holds no double quote and differs from its
' baseline (for name edits), or while the rate differs from its baseline (for rate edits). OK and
' Cancel set DialogResult and close the form, and the caller then reads getName and getAdjustment.
Imports System.Windows.Forms
Imports DevComponents.DotNetBar.Controls
Imports LorraVik.Classes

Namespace Dialogs
    Public Class OptionAdd
        Inherits DevComponents.DotNetBar.Office2007RibbonForm
        ''' <summary>
        ''' Baseline name from SetValues; name edits enable OK only while the text differs from it.
        ''' </summary>
        Private legacyName As String
        ''' <summary>
        ''' Baseline rate from SetValues; rate changes enable OK only while the value differs from
        ''' it.
        ''' </summary>
        Private legacyRate As Decimal
        Private showBalloon As Boolean = False 'needed to prevent shift + 2 double error showing
        Private errorSpeechMarksCaption As String
        Private errorSpeechMarksContent As String
        ''' <summary>
        ''' When set, name_keypress limits the name box to digits, one decimal point and backspace.
        ''' </summary>
        Private _numericOnly As Boolean = False

        Sub New()

            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            InitializeComponent2()

            ' Add any initialization after the InitializeComponent() call.
            AddHandler Myname.TextChanged, AddressOf name_TextChanged
            AddHandler Myname.MouseDown, AddressOf name_MouseDown
            AddHandler Myname.KeyUp, AddressOf name_KeyUp
            AddHandler Myname.KeyPress, AddressOf name_keypress
            AddHandler rate.ValueChanged, AddressOf rate_ValueChanged
            AddHandler rate.LostFocus, AddressOf rate_LostFocus
            AddHandler rate.KeyUp, AddressOf rate_KeyUp

            ' Selecting the whole name lets the first keystroke replace it.
            Myname.SelectAll()
            Myname.Focus()
        End Sub

        Friend Sub InitializeComponent2()
            Me.Text = SF4BaseForm.languageClass.GetXmlNodeText("/language/option_add", "shop", "form_name")
            Me.label_name.Text = SF4BaseForm.languageClass.GetXmlNodeText("/language/option_add/label_name", "shop", "")
            Me.label_adjustment.Text = SF4BaseForm.languageClass.GetXmlNodeText("/language/option_add/label_adjustment", "shop", "")
            Me.buttonOk.text = SF4BaseForm.languageClass.GetXmlNodeText("/language/option_add/button_add", "shop", "")
            Me.buttonCancel.text = SF4BaseForm.languageClass.GetXmlNodeText("/language/option_add/button_cancel", "shop", "")
        End Sub

        Public Property numericonly() As Boolean

            Get

                Return _numericOnly
            End Get
            Set(ByVal Value As Boolean)
                _numericOnly = Value

            End Set
        End Property
        Private Sub DoError(ByVal _errorTextCaption As String, ByVal _errorTextContent As String)

        End Sub
        Private Sub bh_Closing(ByVal sender As Object, ByVal args As System.ComponentModel.CancelEventArgs)
            args.Cancel = True
        End Sub
        Private Sub name_MouseDown(ByVal sender As Object, ByVal args As System.Windows.Forms.MouseEventArgs)

        End Sub
        Private Sub name_TextChanged(ByVal sender As Object, ByVal args As System.EventArgs)
            ' An empty name always disables OK, whatever the rate holds.
            If Myname.Text = "" OrElse args Is Nothing Then
                buttonOk.Enabled = False
            Else
                If Myname.Text.IndexOf("""") <> -1 Then
                    DoError(errorSpeechMarksCaption, errorSpeechMarksContent)
                Else
                    errorProvider1.SetError(Myname, "")
                    Myname.Width = 174
                    ' Whichever handler ran last decides OK. After SetValues("Red", "1.50"),
                    ' changing the rate to 2.00 enables OK, but typing "Reds" and deleting back to
                    ' "Red" disables it again even though the rate still differs.
                    buttonOk.Enabled = Myname.Text <> legacyName
                End If
            End If

        End Sub
        Private Sub name_keypress(ByVal sender As System.Object, ByVal args As System.Windows.Forms.KeyPressEventArgs)
            If _numericOnly Then

                'decimal
                If args.KeyChar = ControlChars.Back Then
                    args.Handled = False
                ElseIf (args.KeyChar = "."c And Myname.Text.Contains(".")) Then
                    ' With text "1.5", a second "." is swallowed while further digits still go
                    ' through.
                    args.Handled = True 'prevent double
                ElseIf ((args.KeyChar < "0" Or args.KeyChar > "9") And (args.KeyChar <> ".")) Then
                    args.Handled = True
                End If
            End If
        End Sub

        Private Sub name_KeyUp(ByVal sender As System.Object, ByVal args As System.Windows.Forms.KeyEventArgs)


            If Myname.Text = "" OrElse args Is Nothing Then
                buttonOk.Enabled = False
            Else
                ' Releasing Shift itself returns before any validation, so the checks below run
                ' only on the key-up of the other key.
                If args.KeyCode.ToString().Equals("ShiftKey") AndAlso showBalloon = True Then
                    showBalloon = False
                    Return
                End If
                If args.KeyCode.ToString().Equals("ShiftKey") Then
                    Return
                End If
                ' Shift+2 is treated as a quote keystroke whatever the text now holds.
                If args.KeyCode = System.Windows.Forms.Keys.D2 AndAlso args.Shift Then
                    DoError(errorSpeechMarksCaption, errorSpeechMarksContent)
                ElseIf Myname.Text.IndexOf("""") <> -1 Then
                    DoError(errorSpeechMarksCaption, errorSpeechMarksContent)
                Else
                    errorProvider1.SetError(Myname, "")
                    Myname.Width = 174
                    buttonOk.Enabled = Myname.Text <> legacyName
                    ' Enter with OK enabled acts as the OK button; the click handler is passed
                    ' Nothing for both arguments because it reads neither.
                    If args.KeyCode = System.Windows.Forms.Keys.Enter AndAlso buttonOk.Enabled Then
                        buttonOk_Click(Nothing, Nothing)
                    End If
                End If

            End If

        End Sub
        Private Sub rate_KeyUp(ByVal sender As System.Object, ByVal args As System.Windows.Forms.KeyEventArgs)
            ' Key values 48 to 57 are the top-row digit keys, and any of them enables OK even when
            ' the value is unchanged, once the name is neither empty nor holds a quote.
            If args.KeyValue > 47 AndAlso args.KeyValue < 58 AndAlso Myname.Text <> "" AndAlso Myname.Text.IndexOf("""") = -1 Then
                buttonOk.Enabled = True
            End If
        End Sub

        Private Sub rate_LostFocus(ByVal sender As System.Object, ByVal args As System.EventArgs)


            ' Leaving the rate moves focus to OK when a change is pending, otherwise to Cancel.
            If buttonOk.Enabled Then
                buttonOk.Focus()
                ' The value goes through ShopHelper.Decimalise2Places as a string and back through
                ' Decimal.Parse, so both must agree on the current culture's decimal separator.
                rate.Value = Decimal.Parse(ShopHelper.Decimalise2Places(rate.Value.ToString))
            Else
                buttonCancel.Focus()
            End If

        End Sub


        Private Sub rate_ValueChanged(ByVal sender As System.Object, ByVal args As System.EventArgs)

            ' Applies the same name checks as the name handlers, plus an empty errorProvider1
            ' message, and only then lets the rate decide. For example, a baseline of 1.50 and a
            ' new value of 1.50 leave OK disabled.
            If errorProvider1.GetError(Myname) = "" AndAlso Myname.Text <> "" AndAlso Myname.Text.IndexOf("""") = -1 Then
                buttonOk.Enabled = (rate.Value <> legacyRate)
            Else

                buttonOk.Enabled = False
            End If
        End Sub

        Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
            DialogResult = Windows.Forms.DialogResult.Cancel
            Close()
        End Sub
        Private Sub buttonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOk.Click
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End Sub

        Friend Sub SetValues(ByVal _name As String, ByVal _adjustment As String)
            ' Assigning the text and the rate here raises the change handlers before the baselines
            ' are stored, which is why OK is forced off on the last line.
            Myname.Text = _name
            legacyName = Myname.Text

            ' Decimal.Parse throws FormatException if the adjustment is not a number in the
            ' current culture.
            rate.Value = Decimal.Parse(_adjustment) 'expected string x.xx
            legacyRate = Decimal.Parse(_adjustment)

            Myname.SelectAll()
            Myname.Select()
            buttonOk.Enabled = False

        End Sub
        Friend Function getName() As String
            Return Myname.Text
        End Function
        ''' <summary>
        ''' Returns the rate in the current culture's default Decimal format, with a leading minus
        ''' sign for negative values.
        ''' </summary>
        Friend Function getAdjustment() As String
            'format for display.- do this at  db generation so - means enter - in option
            If Me.rate.Value < 0 Then
                Return Me.rate.Value.ToString
            Else
                Return Me.rate.Value.ToString
            End If
        End Function

    End Class
End Namespace
