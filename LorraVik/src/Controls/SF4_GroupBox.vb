' A GroupBox that holds DotNetBar styling settings (canvas color, color scheme, element style and
' shadow flag), each kept as a plain stored property.
Imports DevComponents.DotNetBar
Imports SF4_Validator

Namespace Controls
Partial Public Class SF4_GroupBox
    Inherits GroupBox
    Private _canvascolor As Color
    Public Property CanvasColor() As Color
        Get
            Return _canvascolor
        End Get
        Set(ByVal Value As Color)
            _canvascolor = Value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to the Office2007 scheme, matching the combo box.
    ''' </summary>
    Private _colors As DevComponents.DotNetBar.eDotNetBarStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Public Property ColorSchemeStyle() As DevComponents.DotNetBar.eDotNetBarStyle
        Get
            Return _colors
        End Get
        Set(ByVal Value As DevComponents.DotNetBar.eDotNetBarStyle)
            _colors = Value
        End Set
    End Property
    ''' <summary>
    ''' Created per instance, so group boxes do not share one ElementStyle unless a caller assigns
    ''' the same object to several of them.
    ''' </summary>
    Private _style As New DevComponents.DotNetBar.ElementStyle
    Public Property Style() As DevComponents.DotNetBar.ElementStyle
        Get
            Return _style
        End Get
        Set(ByVal Value As DevComponents.DotNetBar.ElementStyle)
            _style = Value
        End Set
    End Property
    ''' <summary>
    ''' Starts True, so the shadow is on for a new box.
    ''' </summary>
    Private _isShadowEnabled As Boolean = True
    Public Property IsShadowEnabled() As Boolean
        Get
            Return _isShadowEnabled
        End Get
        Set(ByVal Value As Boolean)
            _isShadowEnabled = Value
        End Set
    End Property

End Class
End Namespace
