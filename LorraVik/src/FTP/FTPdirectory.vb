Namespace FTP
    ''' <summary>
    ''' The entries of one remote folder, in the order the server listed them. Lines that are not
    ''' entries, such as "total 12", are skipped, and so are "." and "..".
    ''' </summary>
    Public Class FTPdirectory
        Inherits List(Of FTPfileInfo)

        Friend Sub New(ByVal listing As String)
            For Each line As String In listing.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim entry As FTPfileInfo = FTPfileInfo.Parse(line)
                If entry Is Nothing Then Continue For
                If entry.NameOnly = "." OrElse entry.NameOnly = ".." Then Continue For
                Me.Add(entry)
            Next
        End Sub
    End Class
End Namespace
