Imports PelradexLibrary.Collections
Imports System.IO

Namespace Classes
    Friend Class ParseSymbols


        '_______________DON'T THINK THIS IS STILL NEEDED___________________________

        Dim symbolsIn As New KeyedList
        Dim symbolsOut As New KeyedList
        Friend Shared beenHere As Boolean = False



        Friend Sub New(ByVal _inString As String)
            'this SHOULD break the text and populate two arrays
            'char.Tostring and whatever

            Dim sr As New StringReader(_inString)
            Dim oneLine As String = ""
            Dim symbol As String

            oneLine = sr.ReadLine()
            While Not String.IsNullOrEmpty(oneLine)
                If oneLine.StartsWith("==========") = False Then

                End If
                oneLine = sr.ReadLine()
            End While


            'so start just a data grab then later we can load a shop file

            oneLine = sr.ReadLine()
            While Not String.IsNullOrEmpty(oneLine)
                'till EOF
                'add symbol
                'send char
                symbolsOut.Add(oneLine.Substring(0, oneLine.IndexOf(",")), "")
                symbol = oneLine.Substring(0, oneLine.IndexOf(","))
                oneLine = oneLine.Remove(0, oneLine.IndexOf(",") + 1)
                symbolsOut.Add(oneLine.Substring(0, oneLine.IndexOf(",")), "")

                oneLine = sr.ReadLine()
            End While

            For Each _entry As DictionaryEntry In symbolsIn
                'code insert what do you want =&#101; or £
                symbolsIn.Add(_entry.Value, _entry.Key)
            Next
        End Sub

        ''' <summary>
        ''' Linear scan. Returns the value stored under the key equal to _char, or an empty string
        ''' when none matches.
        ''' </summary>
        Friend Function ParseInCharacters(ByVal _char As String, ByVal _reader As StringReader) As String
            'I want to hand the SwingSet char="&pound;" reader=GoApplication.ImportText
            '[12/12]->£
            For Each _entry As DictionaryEntry In symbolsIn
                If _entry.Key.Equals(_char) Then
                    Return _entry.Value.ToString()
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Returns the key whose stored value equals _char, or an empty string when none matches.
        ''' </summary>
        Friend Function ParseOutCharacters(ByVal _char As Char, ByVal _inString As String) As String
            For Each _entry As DictionaryEntry In symbolsIn
                If _entry.Value.Equals(_char.ToString()) Then
                    Return _entry.Key.ToString
                End If
            Next
            Return ""
        End Function

    End Class
End Namespace
