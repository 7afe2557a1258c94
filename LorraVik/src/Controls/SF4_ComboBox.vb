' A DotNetBar combo box that joins the shared dirty-tracking, focus and validation protocol and
' adds a selection change that handlers can veto. Any text change marks it dirty and reports an
' edit to its owner. A selection the user commits is stored as OldText and OldIndex. When the
' index changes, PreIndexChange lets handlers refuse; if they do, Reset restores that snapshot,
' and otherwise PostIndexChange follows. DoValidate raises ISValid and drives the error tooltip.
Imports DevComponents.AdvTree
Imports SF4Library.SF4Helper
Imports DevComponents.DotNetBar.Controls

Namespace Controls
Public Class SF4_ComboBox
    Inherits ComboBoxEx
    Private _BackColor As Color
    Public isDirty As Boolean = False
    Public IAmValidated As Boolean = False
    Public LanguageNode As String = ""
    Public Event ISValid(ByRef sender As SF4_ComboBox, ByRef IsValid As Boolean, ByVal FromForm As Boolean) 'kalaný kaheýnda sender yolluýordum dili deđiţsin..
    Private _useframework As Boolean = True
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
    Private _oldtext As String = ""
    Public ReadOnly Property OldText() As String
        Get
            Return _oldtext
        End Get
    End Property
    Private _oldindex As Integer = -1
    Public ReadOnly Property OldIndex() As Integer
        Get
            Return _oldindex
        End Get
    End Property
    Public Property OnPanel() As Boolean
        Get
            Return _onPanel
        End Get
        Set(ByVal value As Boolean)
            _onPanel = value
        End Set
    End Property
    ''' <summary>
    ''' Tells the owning panel, found through Tag, or else the base form that editing started.
    ''' </summary>
    Private Sub Edit()
        Try
            If _onPanel Then
                Dim CurrentGPanel As Object = GetCurrentPanel(Me.Tag)
                If CurrentGPanel IsNot Nothing Then CurrentGPanel.edit()
            Else
                GoApplication.Baseform.edit()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the current control of the owning panel (with OnPanel) or else of the base form.
    ''' </summary>
    Friend Sub _GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        Try
            ' The If operator evaluates only the chosen branch, so GetCurrentPanel is called only
            ' for controls on a panel.
            Dim frm As Object = If(_onPanel, GetCurrentPanel(Me.Tag), GoApplication.Baseform)
            If frm.CurrentControl IsNot Nothing Then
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
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the check box, feedback always goes to the base form's tooltips, whatever OnPanel
    ''' says. An ISValid handler can still set IAmValidated False through ByRef.
    ''' </summary>
    Public Function DoValidate(ByVal bySave As Boolean) As Boolean
        If isDirty = True Or bySave = True Then
            IAmValidated = True
            RaiseEvent ISValid(Me, IAmValidated, False)
        End If
        SetDirty(Not IAmValidated)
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
        Return IAmValidated
    End Function
    ''' <summary>
    ''' Before any committed selection, the snapshot is -1 and an empty string, so Reset then clears
    ''' both the selection and the text. Setting Text raises TextChanged, so a reset also marks the
    ''' box dirty.
    ''' </summary>
    Public Sub Reset()
        SelectedIndex = OldIndex
        Text = OldText
    End Sub
    Public Event PreIndexChange(ByVal sender As Object, ByVal e As EventArgs, ByRef llok As Boolean)
    Public Event PostIndexChange(ByVal sender As Object, ByVal e As EventArgs)
    Private _changing As Boolean = False
    Private Sub _SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SelectedIndexChanged
        ' The flag stops re-entry: Reset changes SelectedIndex, which raises this event again, and
        ' that nested call must not raise PreIndexChange a second time.
        If Not _changing Then
            _changing = True
            Dim llOK As Boolean = True
            ' llOK starts True and is passed ByRef, so any handler can veto the change by setting
            ' it False; PostIndexChange is then skipped.
            If llOK Then RaiseEvent PreIndexChange(sender, e, llOK)
            If llOK Then
                RaiseEvent PostIndexChange(sender, e)
            Else
                Reset()
            End If
            _changing = False
        End If
    End Sub
    ''' <summary>
    ''' Only a user commit updates the snapshot; selections set in code leave OldText and OldIndex
    ''' as they were.
    ''' </summary>
    Private Sub SF4_ComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SelectionChangeCommitted
        _oldtext = Text
        _oldindex = SelectedIndex
    End Sub
    Private Sub _TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        SetDirty(True)
        Edit()
    End Sub
    Private Sub SetDirty(ByRef _dirty As Boolean)
        isDirty = _dirty
        IAmValidated = Not _dirty
    End Sub

    Public Sub New()
        MyBase.New()
        ' Each new instance starts in the Office2007 look.
        Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    End Sub

End Class
End Namespace
