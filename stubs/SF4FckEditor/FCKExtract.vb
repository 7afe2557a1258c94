' Stand-in for SF4FckEditor.FCKExtract, which the shop form runs once on a worker thread (Go) to
' unpack the files the browser-based editor loads. The text editor of this stand-in has no such
' files, so there is nothing to extract.

Public Class FCKExtract

    Public Sub Go()
    End Sub

End Class
