' Looks up user-interface text in per-language XML files under config\languages, and keeps the
' chosen language and XML encoding in the persist file through ShopHelper. The constructor fills
' the shared language, encoding and button state, so it has to run before GetButtonText or any
' lookup. The instance lookups build a file name from currentLanguage plus an optional source
' suffix. They load that file into one cached XmlDocument only when its path differs from the last
' one used, then read a node's inner text or a named attribute by XPath. Failed lookups return
' "Error - " plus the path or key.
Imports LorraVik.Classes
Imports System.Xml

Namespace Language
Class Language
    Private workingXmlDoc As XmlDocument
    Private previousFile As String = ""
    ''' <summary>
    ''' Button captions from the base language file, filled once by the constructor for the language
    ''' current at that time.
    ''' </summary>
    Private Shared buttons As ArrayList
    Friend Shared availableEncodings As Hashtable
    Friend Shared availableLanguages As ArrayList
    Friend Shared currentLanguage As String
    Friend Shared currentEncoding As String = "ISO-8859-1"
    Friend Sub New()
        Dim tempEnc As String = ShopHelper.GetAttributeFromXML(ShopHelper.PersistFile, "/persist/xml_encoding", "selected")
        currentEncoding = IIf(tempEnc.Equals(currentEncoding), currentEncoding, tempEnc)
        availableEncodings = ShopHelper.GetXmlHashtable(ShopHelper.PersistFile, "/persist/xml_encoding", "name")

        currentLanguage = ShopHelper.GetAttributeFromXML(ShopHelper.PersistFile, "/persist/menu_languages", "current")
        availableLanguages = ShopHelper.GetXmlArrayList(ShopHelper.PersistFile, "/persist/menu_languages")
        buttons = ShopHelper.GetXmlArrayList(Application.StartupPath & "\config\languages\" & currentLanguage.ToLower & ".xml", "/language/buttons")
        workingXmlDoc = New XmlDocument
        GoLang.Prepare()
    End Sub
    ' internal function -- retrieves text based upon XPath to the node
    ' a source can be specified if the text wanted is contained within a seperate file
    ' on a seperate level (menus for example)
    ' if the attribute is "", then the inner text of the node will be returned
    '
    Friend Function GetControlText(ByVal _xmlPath As String, ByVal _source As String, ByVal _attr As String) As String
        Dim returnString As String
        Dim workingFile As String

        ' E.g. language "English" with source "menus" gives config\languages\english_menus.xml;
        ' unlike GetXmlNodeText, an empty source still adds the underscore.
        workingFile = Application.StartupPath & "\config\languages\" & currentLanguage.ToLower & "_" & _source & ".xml"

        ' The full path is the cache key, so a language switch or a different source forces a
        ' reload, while repeated lookups in one file reuse the parsed document; a failed load here
        ' sits outside the Try and reaches the caller.
        If previousFile.Equals(workingFile) = False Then
            workingXmlDoc.Load(workingFile)
            previousFile = workingFile
        End If
        ' A missing node or attribute leaves Nothing from SelectSingleNode or GetNamedItem, and
        ' the resulting exception becomes the error string.
        Try
            If _attr.Equals("") Then
                returnString = workingXmlDoc.DocumentElement.SelectSingleNode(_xmlPath).InnerText
            Else
                returnString = workingXmlDoc.DocumentElement.SelectSingleNode(_xmlPath).Attributes.GetNamedItem(_attr).Value
            End If
        Catch ex As Exception
            returnString = "Error - " & _xmlPath
        End Try

        Return returnString
    End Function
    Friend Shared Function GetButtonText(ByVal _key As String, ByVal _withAmpersand As Boolean) As String
        Dim returnString As String
        Try
            If _withAmpersand Then
                ' IndexOf returns -1 for an unknown key and Item(-1) throws, which lands in the
                ' Catch below.
                returnString = buttons.Item(buttons.IndexOf(_key)).ToString
            Else
                ' Drops the mnemonic marker, e.g. "&Save" becomes "Save".
                returnString = buttons.Item(buttons.IndexOf(_key)).ToString.Replace("&", "")
            End If
        Catch ex As Exception
            Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/button_text_tag_error", "errors", "caption")
            Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/button_text_tag_error", "errors", "content")
            content = content.Replace("PARSEBUTTON", _key)
            SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            returnString = "Error - " & _key
        End Try

        Return returnString
    End Function
    ' internal function -- retrieves text based upon XPath to the node
    ' a source can be specified if the text wanted is contained within a seperate file
    ' on a seperate level (menus for example)
    ' if the attribute is "", then the inner text of the node will be returned
    '
    Friend Function GetXmlNodeText(ByVal _xmlPath As String, ByVal _source As String, ByVal _attr As String) As String
        Dim returnString As String
        Dim workingFile As String = ""
        Try
            If _source.Equals("") Then

                workingFile = Application.StartupPath & "\config\languages\" & currentLanguage.ToLower & ".xml"
            Else
                workingFile = Application.StartupPath & "\config\languages\" & currentLanguage.ToLower & "_" & _source & ".xml"

            End If
            If previousFile.Equals(workingFile) = False Then
                workingXmlDoc.Load(workingFile)
                previousFile = workingFile
            End If
            If _attr.Equals("") Then
                returnString = workingXmlDoc.DocumentElement.SelectSingleNode(_xmlPath).InnerText
            Else
                returnString = workingXmlDoc.DocumentElement.SelectSingleNode(_xmlPath).Attributes.GetNamedItem(_attr).Value
            End If
        Catch ex As Exception
            ' The error dialog's own text comes from this method, so when that node is the one
            ' failing, return at once instead of recursing without end.
            If _xmlPath = "/language/xml_node_error" AndAlso _source = "errors" Then
                Return "Error - " & _xmlPath
            End If
            Dim caption As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/xml_node_error", "errors", "caption")
            Dim content As String = SF4BaseForm.languageClass.GetXmlNodeText("/language/xml_node_error", "errors", "content")
            content = content.Replace("PARSENODE", _xmlPath)
            content = content.Replace("PARSEFILE", workingFile)
            content = content & vbCrLf & vbCrLf & ex.StackTrace
            content = content & vbCrLf & vbCrLf & ex.Message
            SFASK.AskQuestion(content, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            returnString = "Error - " & _xmlPath
        End Try

        Return returnString
    End Function

    ''' <summary>
    ''' Writes through the same cached document and saves the file immediately, so later lookups on
    ''' this instance see the new value; exceptions are not caught here.
    ''' </summary>
    Friend Sub SetControlText(ByVal _xmlPath As String, ByVal _source As String, ByVal _attr As String, ByVal _newValue As String)
        Dim workingFile As String = Application.StartupPath & "\config\languages\" & currentLanguage.ToLower & "_" & _source & ".xml"

        If previousFile.Equals(workingFile) = False Then
            workingXmlDoc.Load(workingFile)
            previousFile = workingFile
        End If
        If _attr.Equals("") Then
            workingXmlDoc.DocumentElement.SelectSingleNode(_xmlPath).InnerText = _newValue
        Else
            workingXmlDoc.DocumentElement.SelectSingleNode(_xmlPath).Attributes.GetNamedItem(_attr).Value = _newValue
        End If

        workingXmlDoc.Save(workingFile)
    End Sub
    ''' <summary>
    ''' Only the persisted setting and currentLanguage change; the next lookup reloads because the
    ''' built path differs, but the buttons list keeps its earlier contents.
    ''' </summary>
    Friend Shared Sub SetLanguage(ByVal _Language As String)
        ShopHelper.SetLanguage(ShopHelper.PersistFile, "/persist/menu_languages", _Language)
        currentLanguage = ShopHelper.GetAttributeFromXML(ShopHelper.PersistFile, "/persist/menu_languages", "current")
    End Sub
End Class

End Namespace
