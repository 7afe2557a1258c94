' Stand-in for the program's Win32API class: declarations of the user32 functions ShopForm uses
' to bring its own window to the front (FindWindow with no class name, SetForegroundWindow,
' IsIconic, ShowWindow with SW_RESTORE / SW_SHOW). user32 can't be had here, so the same is done
' through WinForms on the program's open forms; a window handle is the form's Handle.
' Compiled into LorraVik (root namespace) through a Compile Include in LorraVik.vbproj.

Public Class Win32API

    Public Const SW_SHOW As Integer = 5
    Public Const SW_RESTORE As Integer = 9

    ''' <summary>
    ''' The handle of the open form whose caption is lpWindowName, or 0 when there is none.
    ''' </summary>
    Public Shared Function FindWindowNullClassName(ByVal lpClassName As Integer, ByVal lpWindowName As String) As Integer
        For Each openForm As Form In Application.OpenForms
            If openForm.Text = lpWindowName Then Return openForm.Handle.ToInt32
        Next
        Return 0
    End Function

    Public Shared Function SetForegroundWindow(ByVal hwnd As Integer) As Boolean
        Dim window As Form = FindForm(hwnd)
        If window Is Nothing Then Return False
        window.Activate()
        Return True
    End Function

    Public Shared Function IsIconic(ByVal hwnd As Integer) As Boolean
        Dim window As Form = FindForm(hwnd)
        Return window IsNot Nothing AndAlso window.WindowState = FormWindowState.Minimized
    End Function

    ''' <summary>
    ''' SW_RESTORE puts a minimised or maximised form back to its normal size; SW_SHOW shows it.
    ''' Returns whether the form was visible before.
    ''' </summary>
    Public Shared Function ShowWindow(ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Boolean
        Dim window As Form = FindForm(hwnd)
        If window Is Nothing Then Return False
        Dim wasVisible As Boolean = window.Visible
        If nCmdShow = SW_RESTORE Then window.WindowState = FormWindowState.Normal
        window.Visible = True
        Return wasVisible
    End Function

    Private Shared Function FindForm(ByVal hwnd As Integer) As Form
        Return TryCast(Control.FromHandle(New IntPtr(hwnd)), Form)
    End Function

End Class
