Public Class SF4Splash

    'Requiered to recognize bitmaps with alpha
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H80000 is WS_EX_LAYERED; without it UpdateLayeredWindow fails and the bitmap's
            ' per-pixel alpha is ignored.
            cp.ExStyle = (cp.ExStyle Or &H80000)
            Return cp
        End Get
    End Property

#Region "SetBitmap"
    Public Sub SetBitmap(ByVal bitmap As Bitmap)
        SetBitmap(bitmap, 255)
    End Sub

    Public Sub SetBitmap(ByVal bitmap As Bitmap, ByVal opacity As Byte)

        ' Only plain 32bpp ARGB passes; every other format, including premultiplied ARGB, throws.
        If bitmap.PixelFormat <> Imaging.PixelFormat.Format32bppArgb Then
            Throw New ApplicationException("The bitmap must be 32bpp with alpha-channel.")
        End If

        ' The idea of this is very simple,
        ' 1. Create a compatible DC with screen;
        ' 2. Select the bitmap with 32bpp with alpha-channel in to the compatible DC;
        ' 3. Call the UpdateLayeredWindow.

        Dim screenDc As IntPtr = Win32.GetDC(IntPtr.Zero)
        Dim memDc As IntPtr = Win32.CreateCompatibleDC(screenDc)
        Dim hBitmap As IntPtr = IntPtr.Zero
        Dim oldBitmap As IntPtr = IntPtr.Zero

        Try
            hBitmap = bitmap.GetHbitmap(Color.FromArgb(0))
            oldBitmap = Win32.SelectObject(memDc, hBitmap)

            ' The window takes the bitmap's size, replacing the designer ClientSize.
            Dim size As Win32.Size = New Win32.Size(bitmap.Width, bitmap.Height)
            Dim pointSource As Win32.Point = New Win32.Point(0, 0)
            Dim topPos As Win32.Point = New Win32.Point(Me.Left, Me.Top)
            Dim blend As Win32.BLENDFUNCTION = New Win32.BLENDFUNCTION
            blend.BlendOp = 0
            blend.BlendFlags = 0
            ' Scales every pixel's alpha: 255 keeps it, 128 halves it, so pixel alpha 200 becomes
            ' about 100.
            blend.SourceConstantAlpha = opacity
            blend.AlphaFormat = 1

            Win32.UpdateLayeredWindow(Me.Handle, screenDc, topPos, size, memDc, pointSource, 0, blend, 2)
        Finally
            Win32.ReleaseDC(IntPtr.Zero, screenDc)
            If hBitmap <> IntPtr.Zero Then
                ' The previous bitmap is selected back first, because GDI cannot delete a bitmap
                ' still selected into a DC.
                Win32.SelectObject(memDc, oldBitmap)
                ' Without DeleteObject from Win32 GDI the bitmap resources are leaking.
                Win32.DeleteObject(hBitmap)
            End If
            Win32.DeleteDC(memDc)
        End Try
    End Sub

#End Region

    Private Sub Form_Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set aplha channel
        SetBitmap(My.Resources.splash_v2a)
    End Sub
End Class
