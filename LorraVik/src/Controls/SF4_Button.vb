' A button that joins a shared focus protocol: when it gains focus, it asks the previous current
' control of its owner to validate, and it takes over as that owner's current control only if
' validation passes. OnPanel chooses the owner, which is either a panel looked up from Tag through
' GetCurrentPanel or the application's base form. Edit sends an edit notice to the same owner.
' Exceptions in these paths are caught and dropped, so a failed lookup just ends the call.
Imports DevComponents.DotNetBar
Imports system.Windows
Imports SF4Library.SF4Helper

Namespace Controls
Public Class SF4_Button
    Inherits ButtonX
    Public isDirty As Boolean = False
    Public ParentForm As SF4BaseForm
    Public Event ISValid(ByRef sender As SF4_Button, ByRef IsValid As Boolean, ByVal FromForm As Boolean)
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
                ' Declared as Object, so edit and CurrentControl are resolved at run time on
                ' whatever GetCurrentPanel returns.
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
                        ' If the previous control is dirty and fails validation, it gets focus
                        ' back, so the button never becomes current and the user stays on the
                        ' rejected entry.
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
    ''' <summary>
    ''' Always returns True, whatever bySave is, so validating the button never holds focus.
    ''' </summary>
    Public Function DoValidate(ByVal bySave As Boolean) As Boolean
        DoValidate = True
    End Function
    Public Overloads Property text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
            ' Changing the caption also sets ColorTable to a fixed eButtonColor value, which
            ' replaces any color table set earlier.
            ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        End Set
    End Property
End Class
End Namespace
