Imports System.ComponentModel
Imports DevComponents.DotNetBar

Partial Public Class CategoryPanel
    Inherits System.Windows.Forms.UserControl

    Private WithEvents textIntro As Controls.SF4_TextBox

    Public ReadOnly Property DockContainer() As DockContainerItem
		Get
			Return _DockContainer
		End Get

	End Property

	Public Sub SetContainer(ByRef _Container As DockContainerItem)
		_DockContainer = _Container
	End Sub

	Public Delegate Sub SaveEventHandler()
	Public Delegate Sub PreSaveEventHandler()
	Public Delegate Sub PostSaveEventHandler()
	''' <summary>
	''' Handlers set CancelEdit to False to block the switch into editing; leaving it True lets Edit
	''' proceed.
	''' </summary>
	Public Delegate Sub PreEditEventHandler(ByRef CancelEdit As Boolean)
	Public Delegate Sub PostEditEventHandler()
	Public Delegate Sub PreCloseFormEventHandler()

	''' <summary>
	''' 0 is view, 1 is adding and 2 is editing. Any other value is still stored but leaves the
	''' label and buttons as they were.
	''' </summary>
	Public Sub SetStatus(ByVal _status As Integer)
		Status = _status
		Select Case _status
			Case 0
				LabelStatus.Text = "View..."
				Me.ButtonSave.Enabled = False
				' The ampersand makes C the access key, so Alt+C works whether the button reads
				' Close or Cancel.
				Me.ButtonCancel.Text = "&Close"
				' Repaints the new caption at once rather than waiting for the next paint.
				Me.ButtonCancel.Refresh()
			Case 1
				LabelStatus.Text = "Adding..."
				Me.ButtonSave.Enabled = True
				Me.ButtonCancel.Text = "&Cancel"
				Me.ButtonCancel.Refresh()
			Case 2
				LabelStatus.Text = "Editing..."
				Me.ButtonSave.Enabled = True
				Me.ButtonCancel.Text = "&Cancel"
				Me.ButtonCancel.Refresh()
		End Select
	End Sub

	Public Function GetStatus() As Integer
		Return Status
	End Function

	''' <summary>
	''' Switches from viewing to editing. It does nothing before application loading completes, or
	''' when the panel is already adding or editing.
	''' </summary>
	Public Sub Edit()
		If GoApplication.LoadingComplete Then
			' True means go ahead: a PreEdit handler sets it to False to keep the panel in view
			' mode, and with no handler attached editing always begins.
			Dim Cancel As Boolean = True

			If GetStatus() = 0 Then
				If Cancel Then
					RaiseEvent PreEdit(Cancel)
				End If

				' PostEdit fires only after the status label and buttons already show editing.
				If Cancel Then
					SetStatus(2)
					RaiseEvent PostEdit()
				End If
			End If
		End If
	End Sub
End Class
