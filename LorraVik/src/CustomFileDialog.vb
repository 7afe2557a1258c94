''' <summary>
''' The archive forms keep one of these but use none of its members.
''' </summary>
Public Class CustomFileDialog
End Class
