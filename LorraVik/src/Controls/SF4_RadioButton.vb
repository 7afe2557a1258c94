' A text box that reports edits and validation to its host, either a panel looked up by its Tag or
' the application's base form. A change of check state marks it dirty and tells the host an edit
' began. Gaining focus first asks the host's current control, if dirty, to validate, and only then
' makes this control current. DoValidate raises ISValid so handlers can reject the value, syncs
' the dirty flag, and swaps the host's normal tooltip for its error tooltip or back.
Imports GO
Namespace Controls
Partial Public Class SF4_RadioButton
    Inherits System.Windows.Forms.RadioButton

    Dim _backcolor As Color

    ''' <summary>
    ''' Set True by each check-state change and cleared when validation passes; the host reads it by
    ''' late binding as isdirty.
    ''' </summary>
    Public isDirty As Boolean = False

    Public IAmValidated As Boolean = False

    Public LanguageNode As String = ""

    ''' <summary>
    ''' IsValid is ByRef, so a handler can set it False to reject the control's state; this class
    ''' raises the event with FromForm False.
    ''' </summary>
    Public Event ISValid(ByRef sender As SF4_RadioButton, ByRef IsValid As Boolean, ByVal FromForm As Boolean)
    Private _useframework As Boolean = True
    ''' <summary>
    ''' When True, the host is the panel returned by GetCurrentPanel for Tag read as a string;
    ''' otherwise it is GoApplication.Baseform.
    ''' </summary>
    Private _onPanel As Boolean = False

    Public Property OnPanel() As Boolean
        Get
            Return _onPanel
        End Get
        Set(ByVal Value As Boolean)
            _onPanel = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Property UseFrameWork() As Boolean
        Get
            Return _useframework
        End Get
        Set(ByVal value As Boolean)
            _useframework = value
        End Set
    End Property

    ''' <summary>
    ''' Tells the host that editing started; the panel call is resolved at run time and skipped when
    ''' no panel matches the Tag, and any exception from either host is discarded.
    ''' </summary>
    Private Sub Edit()
        Try
            If _onPanel Then
                Dim frm As Object = GoApplication.GetCurrentPanel(CType(Me.Tag, String))
                If Not frm Is Nothing Then frm.edit()
            Else
                GoApplication.Baseform.Edit()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps focus on a dirty control that fails validation by handing focus back to it; otherwise
    ''' this control becomes the host's current control. CurrentControl's members are resolved at
    ''' run time, so any control exposing isdirty, DoValidate and focus can take part.
    ''' </summary>
    Friend Sub _GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Try
            If _onPanel Then
                Dim frm As Object = GoApplication.GetCurrentPanel(CType(Me.Tag, String))

                If Not frm.CurrentControl Is Nothing Then
                    If frm.CurrentControl.isdirty Then
                        If Not frm.CurrentControl.DoValidate(False) Then
                            frm.CurrentControl.focus()
                        Else
                            frm.CurrentControl = Me
                        End If
                    Else
                        frm.CurrentControl = Me
                    End If
                Else
                    frm.CurrentControl = Me
                End If
            Else
                If Not GoApplication.Baseform.CurrentControl Is Nothing Then
                    If GoApplication.Baseform.CurrentControl.isdirty Then
                        If Not GoApplication.Baseform.CurrentControl.DoValidate(False) Then
                            GoApplication.Baseform.CurrentControl.focus()
                        Else
                            GoApplication.Baseform.CurrentControl = Me
                        End If
                    Else
                        GoApplication.Baseform.CurrentControl = Me
                    End If
                Else
                    GoApplication.Baseform.CurrentControl = Me
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Example: after a check change isDirty is True; DoValidate(False) sets IAmValidated True and
    ''' raises ISValid; if a handler sets it False, SetDirty(True) keeps the control dirty, the
    ''' error tooltip is shown on it and False is returned. Passing bySave True raises the event
    ''' even when the control is not dirty.
    ''' </summary>
    Public Function DoValidate(ByVal bySave As Boolean) As Boolean
        If isDirty Or bySave Then
            IAmValidated = True
            RaiseEvent ISValid(Me, IAmValidated, False)
        End If
        ' Ties the dirty flag to the result, so a passing control no longer holds focus on itself
        ' in _GotFocus.
        SetDirty(Not IAmValidated)

        If _onPanel Then
            Dim frm As Object = GoApplication.GetCurrentPanel(CType(Me.Tag, String))
            ' The host's two tooltips are kept exclusive: the normal one is hidden and disabled
            ' before the error one is shown for this control, and the reverse on success.
            If Not IAmValidated Then
                frm.SF4ErrorMessage.Enabled = True
                frm.SF4Tooltip.HideTooltip()
                frm.SF4Tooltip.Enabled = False
                frm.SF4ErrorMessage.ShowTooltip(Me)
            Else
                frm.SF4ErrorMessage.HideTooltip()
                frm.SF4ErrorMessage.Enabled = False
                frm.SF4Tooltip.Enabled = True
            End If
        Else
            If Not IAmValidated Then
                GoApplication.Baseform.SF4ErrorMessage.Enabled = True
                GoApplication.Baseform.SF4Tooltip.HideTooltip()
                GoApplication.Baseform.SF4Tooltip.Enabled = False
                GoApplication.Baseform.SF4ErrorMessage.ShowTooltip(Me)
            Else
                GoApplication.Baseform.SF4ErrorMessage.HideTooltip()
                GoApplication.Baseform.SF4ErrorMessage.Enabled = False
                GoApplication.Baseform.SF4Tooltip.Enabled = True
            End If
        End If

        Return IAmValidated
    End Function

    Private Sub _CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CheckedChanged
        SetDirty(True)
        Edit()
    End Sub

    ''' <summary>
    ''' Sets both flags together so that after each call IAmValidated is the negation of isDirty.
    ''' </summary>
    Private Sub SetDirty(ByRef _dirty As Boolean)
        isDirty = _dirty
        IAmValidated = Not (isDirty)
    End Sub

End Class
End Namespace
