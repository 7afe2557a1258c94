Imports PelradexLibrary.Collections

Namespace Classes

    ''' <summary>
    ''' Shared helpers that rewrite img tags and character entities in page HTML. Only uppercase
    ''' "IMG" is matched anywhere in this class.
    ''' </summary>
    Friend Class HTMLImageParse

        ''' <summary>
        ''' Private so the class cannot be instantiated; every member is Shared.
        ''' </summary>
        Private Sub New()

        End Sub

        Friend Shared beenHere As Boolean = False

        'taking alt tags out for new image 5.beta issue
        Friend Shared Function doALTTags(ByVal _in As String) As String
            Dim result As String
            Dim indexPosition As Integer
            Dim tempHash As Hashtable
            Dim endOfImgCodePosition As Integer
            Dim imgCodeSection As String
            Dim imgCodeLower As String
            Dim intAltPlace As Integer
            Dim strAltText As String
            Dim endOfImg As Integer
            Dim removeMe As String

            result = _in
            indexPosition = 0


            ' The scan below reads three characters at a time, so shorter input is returned
            ' unchanged.
            If result.Length < 3 Then
                Return result
            End If
            tempHash = New Hashtable

            'this should identify all of the endpoints
            Do
                ' The key is the index one before "IMG", normally the "<". The value is the index
                ' just past the next ">", so each pair spans the whole tag.
                If result.Substring(indexPosition, 3) = "IMG" Then
                    tempHash.Add(indexPosition - 1, result.IndexOf(">", indexPosition) + 1)
                End If

                indexPosition += 1
            Loop While indexPosition < result.Length - 3


            'got here should have started and ending image positions
            For Each key As Integer In tempHash.Keys
                endOfImgCodePosition = tempHash.Item(key)
                imgCodeSection = result.Substring(key, endOfImgCodePosition - key)
                imgCodeLower = imgCodeSection.ToLower

                intAltPlace = imgCodeLower.IndexOf("alt")

                ' The search runs on the lowercased copy, so "ALT" and "Alt" also count, and such
                ' tags are left alone.
                If imgCodeLower.IndexOf("alt") = -1 Then
                    endOfImg = imgCodeSection.Length
                    strAltText = imgCodeSection.Remove(0, imgCodeSection.LastIndexOf("\") + 1)
                    strAltText = strAltText.Substring(0, strAltText.IndexOf(""""))

                    strAltText = ""
                    ' Drops the closing ">" and adds " >" back, so the tag gains one character.
                    ' Example: <IMG src="a.gif"> becomes <IMG src="a.gif" >.
                    removeMe = imgCodeSection.Substring(0, endOfImg - 1)

                    removeMe += " " & strAltText & ">"

                    ' Splices the rewritten tag back in: text before the tag, then the new tag,
                    ' then the text after it.
                    Dim receivingString As String = result.Substring(0, key)
                    result = result.Remove(0, receivingString.Length)
                    result = result.Remove(0, imgCodeSection.Length)

                    result = receivingString & removeMe & result


                End If
            Next

            Return result
        End Function

        Friend Shared Function parseInImagePath(ByVal _in As String) As String
            Dim result As String
            Dim indexPosition As Integer
            Dim foundImg As Integer

            result = _in
            indexPosition = 0

            If result.Length < 3 Then
                Return result
            End If

            '9/12/06 issue - if r or l or A or B (left, right,Above or Below) not in img src tag
            'or if file:// not exist it is stripped out by image tool scan
            result = result.Replace("&pound;", "£")
            ' Turns the entities written by parseOutImagePath back into literal characters. Both
            ' curly quote entities become a plain double quote.
            result = result.Replace("&euro;", "€")
            result = result.Replace("&amp;", "&")
            result = result.Replace("&#169;", "©")
            result = result.Replace("&#174;", "®")
            result = result.Replace("&#8220;", Chr(34))
            result = result.Replace("&#8221;", Chr(34))

            'added 5/8/07
            result = result.Replace("images//", "file://")

            Do
                'first find all of the <img tags
                If result.Substring(indexPosition, 3) = "IMG" AndAlso result.IndexOf("src=" & Chr(34), indexPosition) <> -1 Then
                    'great got one
                    foundImg = result.IndexOf("src=" & Chr(34), indexPosition) + 5

                    ' foundImg points at the first character after src=" (five characters), so
                    ' this reads the start of the path.
                    Dim testString As String = result.Substring(foundImg, 8)

                    If testString <> "file://" Then

                        Dim beginString As String = result.Substring(0, foundImg)
                        Dim goodString As String = result.Substring(foundImg, result.Length - foundImg)
                        ' Resumes the scan at the start of src=" rather than after the whole tag.
                        indexPosition = foundImg - 5
                    End If

                End If
                indexPosition += 1 'update index
            Loop While indexPosition < result.Length - 3

            Return result

        End Function

        ''' <summary>
        ''' Returns the input unchanged.
        ''' </summary>
        Friend Shared Function parseOutImagePath1(ByVal _in As String) As String
            Dim result As String
            result = _in

            Return result
        End Function

        ''' <summary>
        ''' Collects every "&lt;IMG" tag, rewrites each through parseString, replaces the original
        ''' tag text with the result, then encodes special characters.
        ''' </summary>
        Friend Shared Function parseOutImagePath(ByVal _in As String) As String
            '7/30/07 was showing img tags as <IMG vs the proper <Img these were not being not altered


            Dim replacementStringsInArray As KeyedList
            Dim replacementStringsOutArray As KeyedList


            Dim strTempString As String
            Dim imageStart As Integer
            Dim imageEnd As Integer
            Dim imageLength As Integer
            Dim imgString As String
            Dim workOutString As String
            Dim replaceArrayEntry As DictionaryEntry


            ' Nothing gives an empty string rather than an exception.
            If _in Is Nothing Then Return ""

            strTempString = _in
            imageLength = _in.Length
            replacementStringsInArray = New KeyedList

            replacementStringsOutArray = New KeyedList


            imageStart = 0
            imageEnd = 0

            'so what is in the code is what we are possibly changing
            'in our tool we only send in directly related <IMG tags SHOULD NO TOUCH OTHERS
            '        we only put the <IMG SRC=.... in the HTML Code so basically if it is IMG it was
            'put there by this tool, if it is not then it CANNOT be the file we want to change.

            Do While imageStart <> -1


                'find all img tags and send off for corrections

                '   1. Find the <IMG, and the position of the closing >
                '   2. send the string from <IMG through >, change it at the   file:/// layer  (locally referenced FILE) so
                '   directory is removed (site dir which is added later) and replace the in string with the out string

                imageStart = _in.IndexOf("<IMG", imageEnd)

                If imageStart <> -1 Then


                    imageEnd = _in.IndexOf(">", imageStart) + 1
                    ' The key is the tag's start index and the value is the index just past its
                    ' ">".
                    replacementStringsInArray.Add(imageStart, imageEnd)
                    imageStart = imageEnd
                End If

            Loop

            For Each replaceArrayEntry In replacementStringsInArray

                imageStart = Int32.Parse(replaceArrayEntry.Key.ToString())
                imageLength = Int32.Parse(replaceArrayEntry.Value.ToString()) - imageStart

                imgString = _in.Substring(imageStart, imageLength)

                'basically all this one routine does now is take the '<img ...>' and send it off to be changed


                workOutString = parseString(_in.Substring(imageStart, imageLength))

                ' Keyed by the tag text. The Replace below changes every occurrence of that text,
                ' so identical tags all get the same rewrite.
                replacementStringsOutArray.Add(imgString, workOutString)

            Next


            'so once this is done we have our in strings paired with an out string with the
            ' alleged change. then replace the data.
            'string is        <IMG SRC=imajesfren.gif> for it to work <img src=file:////imajesfren.gif>

            For Each replaceArrayEntry In replacementStringsOutArray
                _in = _in.Replace(replaceArrayEntry.Key.ToString, replaceArrayEntry.Value.ToString)
            Next

            ' &nbsp; is parked under a placeholder so the "&" to "&amp;" step cannot turn it into
            ' &amp;nbsp;. It is restored at the end.
            _in = _in.Replace("&nbsp;", "#SF3NBSP#")

            _in = _in.Replace("£", "&pound;")
            _in = _in.Replace("€", "&euro;")
            _in = _in.Replace("&", "&amp;")
            _in = _in.Replace("©", "&#169;")
            _in = _in.Replace("®", "&#174;")
            ' Every plain double quote becomes the opening-quote entity, including those inside
            ' the rewritten tags.
            _in = _in.Replace("""", "&#8220;")
            _in = _in.Replace("""", "&#8221;")

            _in = _in.Replace("#SF3NBSP#", "&nbsp;")

            Return _in
        End Function

        ''' <summary>
        ''' Rewrites the src path so everything up to and including the last "images/" becomes
        ''' "images/", then quotes an unquoted alt value. On any exception it returns _imgString as
        ''' far as it had been rewritten.
        ''' </summary>
        Friend Shared Function parseString(ByVal _imgString As String) As String
            If _imgString.Length = 0 Then Return _imgString
            Try
                Dim _result As String = _imgString
                Dim _holder1 As String = ""  'This holds the first part of the string
                Dim _holder2 As String 'This holds the part after the src data
                Dim _startArea2 As Integer


                'ok ready now we are gonna do the src= thing first
                _holder1 = _imgString.Substring(0, _imgString.IndexOf("src") + 5)


                _imgString = _imgString.Remove(0, _imgString.IndexOf("src") + 5)
                ' Removes the path through "images/" (seven characters). The example then leaves
                ' a.gif" alt=x >, and the next line gives <img src="images/a.gif" alt=x >.
                _imgString = _imgString.Remove(0, _imgString.LastIndexOf("images") + 7)


                _imgString = _holder1 & "images/" & _imgString

                'now quote the alt text


                _startArea2 = _imgString.IndexOf("alt=")
                ' Splits at the end of "alt=". In the example the second part is x >.
                _holder1 = _imgString.Substring(0, _startArea2 + 4)
                _holder2 = _imgString.Remove(0, _startArea2 + 4)

                ' A value that is already quoted is returned with only the src rewrite applied.
                If _holder2.StartsWith(Chr(34)) Then
                    'already quoted. 5.beta
                    Return _imgString
                End If
                _holder1 += Chr(34)
                _imgString = _imgString.Remove(0, _startArea2 + 4)
                _startArea2 = _imgString.IndexOf(" ")
                ' The value runs up to the next space, so alt=x > becomes alt="x" >. A value with
                ' no space after it makes Substring throw, and the catch returns the text
                ' rewritten so far.
                _holder1 += _imgString.Substring(0, _startArea2)
                _imgString = _imgString.Remove(0, _imgString.IndexOf(" ") + 1)
                _holder1 += Chr(34) & " " & _imgString


                Return _holder1
            Catch ex As Exception
                Return _imgString
            End Try
        End Function

        ''' <summary>
        ''' Turns forward slashes into backslashes inside each uppercase IMG tag's src="..." value.
        ''' Example: src="images/a.gif" becomes src="images\a.gif".
        ''' </summary>
        Private Shared Function reverseImageForwardSlash(ByVal _in As String) As String
            Dim indexPosition As Integer
            Dim DATAlength As Integer
            Dim DATAsegmentLength As Integer
            Dim DATAstart As Integer
            Dim DATAend As Integer

            Dim FirstDataHalf As String
            Dim secondDataHalf As String
            Dim JustDataString As String
            Dim result As String

            result = _in
            ' The length is read once. This stays valid because the slash swap never changes the
            ' string's length.
            DATAlength = result.Length
            indexPosition = 0

            If DATAlength < 3 Then
                Return result
            End If

            Do
                If result.Substring(indexPosition, 3) = "IMG" Then
                    DATAstart = result.IndexOf("src=" & Chr(34), indexPosition)
                    DATAend = result.IndexOf("""", DATAstart + 5)
                    DATAsegmentLength = DATAend - DATAstart
                    FirstDataHalf = result.Substring(0, DATAstart + 5)
                    JustDataString = result.Substring(DATAstart + 5, DATAsegmentLength - 5)
                    JustDataString = JustDataString.Replace("/", "\")
                    secondDataHalf = result.Substring(DATAend, result.Length - DATAend)
                    result = FirstDataHalf & JustDataString & secondDataHalf
                    ' Continues after the closing quote of this src value.
                    indexPosition = DATAend
                End If
                indexPosition += 1 'update index
            Loop While indexPosition < DATAlength - 3

            Return result

        End Function

        Friend Shared Function HotSpotPublish(ByVal _html As String)
            Dim result As Object
            'The publish of hotspot: we load up the html code put in images directory, then we just publish the hotspot.jpg which is our
            'hotspot image to the image folder. the path is always file:///images
            'plus hotspot.jpg or .png. so if we need to publish, use htmlImageParse.hotspotpublish(_html from text editor), we then need to copy the file
            'from the path in app to the relevant publish folder,
            Dim parts() As String
            Dim part As String
            Dim startPosition As Integer
            Dim Result2 As String
            Dim counter As Integer
            Dim flag As Boolean
            startPosition = 0
            counter = 0
            flag = False

            result = ""

            If _html <> "" Then
                Dim SearchString = _html
                Dim SearchString1 = "file:///"
                parts = SearchString.Split(Chr(34))

                For Each part In parts

                    If part.StartsWith(SearchString1) Then

                        Result2 = part.Remove(0, 7)
                        part = part.Remove(0, part.LastIndexOf("/"))
                        part = "images" + part

                    End If
                    result += part

                Next
            End If


            ' Empty input gives an empty string. Otherwise the result contains no double quotes.
            Return result
        End Function


        'use only for imageviewer form for check exist with path
        Friend Shared Function RealFile(ByVal result As String)
            'take appsetting.html and returns the actual file+path
            'first sent <file://\\images\\picture.jpg
            'then have to remove all the slashes and the file:// parts
            result = result.Replace("&pound;", "£")
            ' Same entity decoding as parseInImagePath, followed by path normalising.
            result = result.Replace("&euro;", "€")
            result = result.Replace("&amp;", "&")
            result = result.Replace("&#169;", "©")
            result = result.Replace("&#174;", "®")
            result = result.Replace("&#8220;", Chr(34))
            result = result.Replace("&#8221;", Chr(34))

            result = result.Replace("images//", "file://")
            result = result.Replace("/", "\")
            result = result.Replace("%20", " ")
            ' Drops the first character unconditionally. An empty string throws here.
            result = result.Remove(0, 1)

            Return result

        End Function

    End Class
End Namespace
