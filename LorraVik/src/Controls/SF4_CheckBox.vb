' A check box that tracks unsaved changes and takes part in the same focus and validation protocol
' as the other controls here. Toggling it marks it dirty and tells the owner that editing began;
' the owner is a panel (chosen through OnPanel and Tag) or the base form. DoValidate raises
' ISValid so handlers can reject the value, then updates the dirty flag and swaps the owner's
' ordinary tooltip for an error tooltip, or back again. _GotFocus hands focus over only after the
' previous current control validates. SetDirty keeps isDirty and IAmValidated as opposites.
Namespace Controls
Partial Public Class SF4_CheckBox
    Inherits CheckBox
    Public isDirty As Boolean = False
    Private _backcolor As Color
    Public IAmValidated As Boolean = False
    Public LanguageNode As String = ""
    Public Shadows Event ISValid(ByRef sender As SF4_CheckBox, ByRef IsValid As Boolean, ByVal FromForm As Boolean) 'kalaný kaheýnda sender yolluýordum dili deđiţsin..
    Public _UseVisualStyleBackColor As Boolean = False
    Private _useframework As Boolean = True
    ''' <summary>
    ''' The DefaultValue attribute matches the True initializer, so the designer does not write this
    ''' property out while it stays True.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property UseFrameWork() As Boolean
        Get
            Return _useframework
        End Get
        Set(ByVal value As Boolean)
            _useframework = value
        End Set
    End Property
    Private _onPanel As Boolean = False
    Public Property OnPanel() As Boolean
        Get
            Return _onPanel
        End Get
        Set(ByVal value As Boolean)
            _onPanel = value
        End Set
    End Property
    Private Sub Edit()
        Try
            If _onPanel Then
                Dim CurrentGPanel As Object
                CurrentGPanel = GetCurrentPanel(Me.Tag)
                If CurrentGPanel IsNot Nothing Then CurrentGPanel.edit()
            Else
                GoApplication.Baseform.edit()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Friend Sub _GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        Try
            If OnPanel Then
                Dim CurrentGPanel As Object
                CurrentGPanel = GetCurrentPanel(Me.Tag)
                If CurrentGPanel.CurrentControl IsNot Nothing Then
                    If CurrentGPanel.CurrentControl.isdirty Then
                        If Not CurrentGPanel.CurrentControl.DoValidate(False) Then
                            CurrentGPanel.CurrentControl.focus()
                        Else
                            CurrentGPanel.CurrentControl = Me
                        End If
                    Else
                        CurrentGPanel.CurrentControl = Me
                    End If
                Else
                    CurrentGPanel.CurrentControl = Me
                End If
            Else
                If GoApplication.Baseform.CurrentControl IsNot Nothing Then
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
    Public Function DoValidate(ByVal bySave As Boolean) As Boolean
        ' Validation runs when there are unsaved changes or when a save forces it. IAmValidated is
        ' set True first and passed ByRef, so any ISValid handler may set it False to reject the
        ' value.
        If isDirty = True Or bySave = True Then
            IAmValidated = True
            RaiseEvent ISValid(Me, IAmValidated, False)
        End If
        ' Worked case: after a click, isDirty is True. If a handler sets IAmValidated False,
        ' SetDirty(True) keeps the box dirty; if none does, SetDirty(False) clears it.
        SetDirty(Not IAmValidated)
            If OnPanel Then
                Dim CurrentGPanel As Object
                CurrentGPanel = GetCurrentPanel(Me.Tag)
                If IAmValidated = False Then
                    ' The error tooltip is enabled before it is shown, and the ordinary tooltip is
                    ' hidden and disabled, so only the error appears over this control.
                    CurrentGPanel.SF4ErrorMessage.Enabled = True
                    CurrentGPanel.SF4Tooltip.HideTooltip()
                    CurrentGPanel.SF4Tooltip.Enabled = False
                    CurrentGPanel.SF4ErrorMessage.ShowTooltip(Me)
                Else
                    ' The error tooltip is hidden before it is disabled, and then the ordinary
                    ' tooltip is turned back on.
                    CurrentGPanel.SF4ErrorMessage.HideTooltip()
                    CurrentGPanel.SF4ErrorMessage.Enabled = False
                    CurrentGPanel.SF4Tooltip.Enabled = True
                End If
            Else
                If IAmValidated = False Then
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
    Private Sub _CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.CheckedChanged
        SetDirty(True)
        Edit()
    End Sub
    ''' <summary>
    ''' Keeps IAmValidated equal to Not isDirty after every call.
    ''' </summary>
    Private Sub SetDirty(ByRef _dirty As Boolean)
        isDirty = _dirty
        IAmValidated = Not _dirty
    End Sub

End Class
End Namespace
