''' <summary>
''' Maps whichever import or export radio button is checked to a short operation code, returning
''' "None" when none of the four is checked.
''' </summary>
Public Class ImportExport

    Public Function GetOption() As String
        Dim intValue As Integer = 0
        ' Each later check overwrites the value, so if several were checked the last one in this
        ' order wins; for example, products import plus categories export yields 4, "CATEXP".
        If RadImportProduct.Checked Then intValue = 1
        If RadImportCategories.Checked Then intValue = 2
        If RadExportProduct.Checked Then intValue = 3
        If RadExportCategories.Checked Then intValue = 4

        Select Case intValue
            Case 0
                Return "None"
            Case 1
                Return "PRODIMP"
            Case 2
                Return "CATIMP"
            Case 3
                Return "PRODEXP"
            Case 4
                Return "CATEXP"
            Case Else
                Return "None"
        End Select
    End Function
End Class
