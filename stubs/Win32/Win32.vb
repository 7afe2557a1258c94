' Stand-in for the program's Win32 class: declarations of the user32/gdi32 functions and types
' that SF4Splash uses to show its alpha bitmap in a layered window (GetDC, CreateCompatibleDC,
' SelectObject, UpdateLayeredWindow, ReleaseDC, DeleteObject, DeleteDC, Size, Point,
' BLENDFUNCTION) and the Bool type CSVImport passes around. Those Windows DLLs can't be had
' here, so the same steps are done through WinForms: the device contexts are tokens that
' remember the bitmap selected into them, and UpdateLayeredWindow shows that bitmap as the
' window's background at the given place and size.
' Compiled into LorraVik (root namespace) through a Compile Include in LorraVik.vbproj.

Public Class Win32

    Public Enum Bool
        F = 0
    End Enum

    Public Structure Size
        Public cx As Integer
        Public cy As Integer
        Public Sub New(ByVal x As Integer, ByVal y As Integer)
            cx = x
            cy = y
        End Sub
    End Structure

    Public Structure Point
        Public x As Integer
        Public y As Integer
        Public Sub New(ByVal x As Integer, ByVal y As Integer)
            Me.x = x
            Me.y = y
        End Sub
    End Structure

    Public Structure BLENDFUNCTION
        Public BlendOp As Byte
        Public BlendFlags As Byte
        Public SourceConstantAlpha As Byte
        Public AlphaFormat As Byte
    End Structure

    ''' <summary>
    ''' The open device contexts by handle, each with the object selected into it (or Zero).
    ''' </summary>
    Private Shared ReadOnly deviceContexts As New Dictionary(Of IntPtr, IntPtr)
    Private Shared lastHandle As Integer = 0

    Private Shared Function NewDC() As IntPtr
        lastHandle += 1
        Dim hdc As New IntPtr(lastHandle)
        deviceContexts(hdc) = IntPtr.Zero
        Return hdc
    End Function

    Public Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
        Return NewDC()
    End Function

    Public Shared Function CreateCompatibleDC(ByVal hDC As IntPtr) As IntPtr
        Return NewDC()
    End Function

    ''' <summary>
    ''' Returns the object selected before, as GDI does.
    ''' </summary>
    Public Shared Function SelectObject(ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
        Dim previous As IntPtr = IntPtr.Zero
        deviceContexts.TryGetValue(hDC, previous)
        deviceContexts(hDC) = hObject
        Return previous
    End Function

    ''' <summary>
    ''' Shows the bitmap selected into hdcSrc (a handle from Bitmap.GetHbitmap) as the background
    ''' of the window hwnd, which is moved to pptDst and sized to psize. A constant alpha below 255
    ''' becomes the window's opacity; the bitmap's own alpha is drawn over the window's back colour.
    ''' </summary>
    Public Shared Function UpdateLayeredWindow(ByVal hwnd As IntPtr, ByVal hdcDst As IntPtr, ByRef pptDst As Point, ByRef psize As Size, ByVal hdcSrc As IntPtr, ByRef pprSrc As Point, ByVal crKey As Integer, ByRef pblend As BLENDFUNCTION, ByVal dwFlags As Integer) As Integer
        Dim window As Control = Control.FromHandle(hwnd)
        Dim hBitmap As IntPtr = IntPtr.Zero
        If window Is Nothing OrElse Not deviceContexts.TryGetValue(hdcSrc, hBitmap) OrElse hBitmap = IntPtr.Zero Then Return 0
        window.BackgroundImage = Image.FromHbitmap(hBitmap)
        window.BackgroundImageLayout = ImageLayout.None
        window.Bounds = New Rectangle(pptDst.x, pptDst.y, psize.cx, psize.cy)
        If pblend.SourceConstantAlpha < 255 AndAlso TypeOf window Is Form Then CType(window, Form).Opacity = pblend.SourceConstantAlpha / 255
        Return 1
    End Function

    Public Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
        Return If(deviceContexts.Remove(hDC), 1, 0)
    End Function

    Public Shared Function DeleteDC(ByVal hdc As IntPtr) As Integer
        Return If(deviceContexts.Remove(hdc), 1, 0)
    End Function

    ''' <summary>
    ''' The bitmap handle belongs to the graphics library, which has no managed call to free it;
    ''' nothing here holds it any more once its device context is gone.
    ''' </summary>
    Public Shared Function DeleteObject(ByVal hObject As IntPtr) As Integer
        Return 1
    End Function

End Class
