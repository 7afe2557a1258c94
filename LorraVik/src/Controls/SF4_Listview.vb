#Region " Imports "

Imports System.Windows.Forms
Imports SF4Library.SF4Language
Imports System.Drawing
Imports System.ComponentModel

#End Region

Namespace Controls
''' <summary>
''' Control type DevComponents.DotNetBar.Controls.ListViewEx that implements functionalities to assciate
''' it with Framework and Panel concepts.
''' </summary>
Public Class SF4_Listview


#Region "Attributes"
    ''' <summary>
    ''' Late-bound; its members are resolved at run time.
    ''' </summary>
    Private _BackColor As Color

    Private _useframework As Boolean = True
    ''' <summary>
    ''' Value that states if a control is or not DIRTY, ie, the control's value have been changed.
    ''' </summary>
    ''' <remarks></remarks>
    Public isDirty As Boolean = False
    Public Shadows Property HideSelection() As Boolean
        Get
            Return MyBase.HideSelection
        End Get
        Set(ByVal value As Boolean)
            MyBase.HideSelection = value
        End Set
    End Property
    ''' <summary>
    ''' Value that states if control's value is or not VALID, performing validation process.
    ''' </summary>
    ''' <remarks></remarks>
    Public IAmValidated As Boolean = False

    Private _onPanel As Boolean = False

    Public LanguageNode As String = ""
#End Region

#Region "Properties"
    ''' <summary>
    ''' When True, makes control part of the framework, it means the control can be managed through standard framework's funtions as Save, Edit, Cancel, Validations, etc...
    ''' </summary>
    ''' <remarks></remarks>
    <DefaultValue(True)> _
    Public Property UseFrameWork() As Boolean
        Get
            Return _useframework

        End Get
        Set(ByVal value As Boolean)
            _useframework = value
        End Set
    End Property

    ''' <summary>
    ''' Chooses the host. When True, the panel that GoApplication.GetCurrentPanel returns for this
    ''' control's Tag holds CurrentControl and the tooltips. When False, GoApplication.Baseform
    ''' holds them.
    ''' </summary>
    Public Property OnPanel() As Boolean
        Get
            Return _onPanel
        End Get
        Set(ByVal value As Boolean)
            _onPanel = value
        End Set
    End Property

#End Region

#Region "Controls Shared subs"

    Private Sub Edit()

    End Sub


#End Region

#Region "Controls Events"

    ''' <summary>
    ''' Makes this control the host's current control, but first validates the previous one if it is
    ''' dirty. If that validation fails, focus goes back to the previous control and it stays
    ''' current.
    ''' </summary>
    Friend Sub _GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        ' Any exception here is swallowed, such as a panel lookup that returns Nothing, and the
        ' current control stays unchanged.
        Try
            If _onPanel Then
                Dim _currentpanel As Object = GoApplication.GetCurrentPanel(Me.Tag)

                If _currentpanel.CurrentControl Is Nothing = False Then
                    If _currentpanel.CurrentControl.isdirty Then
                        If Not _currentpanel.CurrentControl.DoValidate(False) Then
                            _currentpanel.CurrentControl.focus()
                            Return
                        End If
                        _currentpanel.CurrentControl = Me
                    Else
                        _currentpanel.CurrentControl = Me
                    End If
                Else
                    _currentpanel.CurrentControl = Me
                End If


            Else
                If GoApplication.Baseform.CurrentControl Is Nothing = False Then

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
    ''' Implements validation toolicyto form regarding to list view state
    ''' </summary>
    ''' <param name="bySave">Set to TRUE when Validate is called to the SAVE proccess, FALSE from other process</param>
    ''' <returns>TRUE when form in valid, FALSE if not.</returns>
    ''' <remarks></remarks>
    ''' 
    Public Event ISValid(ByRef sender As SF4_Listview, ByRef IsValid As Boolean, ByVal FromForm As Boolean)
    ''' <summary>
    ''' Validation runs when the control is dirty, and always on save. Otherwise ISValid is not
    ''' raised and the previous result is reused.
    ''' </summary>
    Public Function DoValidate(ByVal bySave As Boolean) As Boolean
        'Validate the value on master form
        Dim _currentpanel As Object

        If (isDirty Or bySave) Then
            'Raise the validation event
            IAmValidated = True
            ' Handlers get IAmValidated by reference and set it False to reject. With no handler
            ' attached it stays True.
            RaiseEvent ISValid(Me, IAmValidated, False)

        End If

        ' A failed validation keeps the control dirty, so the next focus change validates it
        ' again.
        SetDirty(Not IAmValidated)

        If _onPanel Then
            _currentpanel = GoApplication.GetCurrentPanel(Me.Tag)

            ' The normal tooltip is hidden and disabled while the error tooltip shows. It is
            ' enabled again once the error clears.
            If Not IAmValidated Then

                _currentpanel.SF4ErrorMessage.Enabled = True
                _currentpanel.SF4Tooltip.HideTooltip()
                _currentpanel.SF4Tooltip.Enabled = False
                _currentpanel.SF4ErrorMessage.ShowTooltip(Me)
            Else
                _currentpanel.SF4ErrorMessage.HideTooltip()
                _currentpanel.SF4ErrorMessage.Enabled = False
                _currentpanel.SF4Tooltip.Enabled = True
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

    ''' <summary>
    ''' Every selection change marks the list dirty and clears its validated state, so the next
    ''' DoValidate raises ISValid.
    ''' </summary>
    Private Sub _ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles Me.ItemSelectionChanged
        SetDirty(True)
        Edit()
    End Sub

#End Region

#Region "Controls Private subs and functions"
    ''' <summary>
    ''' Set control state regarding settings Dirty and Validated values.
    ''' </summary>
    ''' <param name="_dirty">if control is dirty</param>
    ''' <remarks></remarks>
    Private Sub SetDirty(ByRef _dirty As Boolean)

        ' After each call IAmValidated is the opposite of isDirty.
        isDirty = _dirty
        IAmValidated = Not (_dirty)

    End Sub

#End Region

End Class
End Namespace
