''' <summary>
''' A text file of settings in the Windows .ini layout: "[section]" lines, each followed by its
''' "key=value" lines; lines starting with ";" are comments. Section and key names match without
''' regard to case. The file is read once, when the object is made, and a missing file reads as
''' empty, so every GetString then gives its default. WriteString writes the whole file back.
''' </summary>
Public Class IniFile
    Private ReadOnly _path As String
    Private ReadOnly _lines As New List(Of String)

    Public Sub New(ByVal _iniPath As String)
        _path = _iniPath
        If IO.File.Exists(_path) Then _lines.AddRange(IO.File.ReadAllLines(_path))
    End Sub

    ''' <summary>
    ''' The value of the key in the section, trimmed, or _default when the key is not there. A
    ''' value written in double quotes is returned without them.
    ''' </summary>
    Public Function GetString(ByVal _section As String, ByVal _key As String, ByVal _default As String) As String
        Dim index As Integer = FindKey(_section, _key)
        If index = -1 Then Return _default
        Dim value As String = _lines(index).Substring(_lines(index).IndexOf("="c) + 1).Trim
        If value.Length >= 2 AndAlso value.StartsWith("""") AndAlso value.EndsWith("""") Then
            value = value.Substring(1, value.Length - 2)
        End If
        Return value
    End Function

    ''' <summary>
    ''' Sets the key in the section, adding the key, and the section at the end of the file, when
    ''' they are missing, then saves the file.
    ''' </summary>
    Public Sub WriteString(ByVal _section As String, ByVal _key As String, ByVal _value As String)
        Dim index As Integer = FindKey(_section, _key)
        If index <> -1 Then
            _lines(index) = _lines(index).Substring(0, _lines(index).IndexOf("="c) + 1) & _value
        Else
            Dim sectionIndex As Integer = FindSection(_section)
            If sectionIndex = -1 Then
                _lines.Add("[" & _section & "]")
                _lines.Add(_key & "=" & _value)
            Else
                ' The new key goes after the section's last key, before any blank lines that
                ' separate it from the next section.
                Dim insertAt As Integer = sectionIndex + 1
                Do While insertAt < _lines.Count AndAlso Not _lines(insertAt).Trim.StartsWith("[")
                    insertAt += 1
                Loop
                Do While insertAt > sectionIndex + 1 AndAlso _lines(insertAt - 1).Trim = ""
                    insertAt -= 1
                Loop
                _lines.Insert(insertAt, _key & "=" & _value)
            End If
        End If
        IO.File.WriteAllLines(_path, _lines.ToArray)
    End Sub

    Private Function FindSection(ByVal _section As String) As Integer
        For i As Integer = 0 To _lines.Count - 1
            If String.Equals(_lines(i).Trim, "[" & _section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Function FindKey(ByVal _section As String, ByVal _key As String) As Integer
        Dim sectionIndex As Integer = FindSection(_section)
        If sectionIndex = -1 Then Return -1
        For i As Integer = sectionIndex + 1 To _lines.Count - 1
            Dim line As String = _lines(i).Trim
            If line.StartsWith("[") Then Exit For
            If Not line.StartsWith(";") AndAlso line.IndexOf("="c) > 0 Then
                If String.Equals(line.Substring(0, line.IndexOf("="c)).Trim, _key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function
End Class
