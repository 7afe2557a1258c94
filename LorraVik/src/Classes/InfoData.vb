' Holds one .info page: its file location, its HTML text and three meta strings, plus the tree
' node and panel the editor shows it in. Each constructor splits the path into a folder and a file
' name and then calls Load. Load reads the whole file into html and fetches the title, description
' and keywords through GetXml, keyed by the page name without its .info suffix. Save writes the
' html back, stores the meta strings through GetXml under the same page name, and rebuilds the
' shop tree only after Redrawtree has been called. Load also sets GoApplication.InfoData to this
' object.
Imports System.IO

Namespace Classes
    Public Class InfoData
        'Put all interaction with .info files and the associated .info files into here
        'I'll handle all of the main display here it can be taken from here
        Private myPath As String = Nothing
        Private myFilename As String = Nothing
        Private name As String = Nothing
        Private id As String = Nothing
        Private meta_keywords As String = ""
        Private meta_title As String = ""
        Private meta_description As String = ""

        ''' <summary>
        ''' Holds the whole file text exactly as Load read it, and Save writes it back unchanged.
        ''' </summary>
        Private html As String
        Private _barname As String = ""
        Private _DisplayPanel As InfoPanel = Nothing
        ''' <summary>
        ''' Set by Redrawtree and read by Save; nothing here clears it, so once it is set every
        ''' later Save repopulates the tree.
        ''' </summary>
        Private _forceTree As Boolean = False
        Private _node As TreeNode

        Friend Sub Redrawtree()
            _forceTree = True
        End Sub

        Friend Sub SetPanel(ByRef _Panel As InfoPanel)
            _DisplayPanel = _Panel
        End Sub

        Friend Function GetPanel() As InfoPanel
            Return _DisplayPanel
        End Function

        ''' <summary>
        ''' Clears the file, name, meta, html and panel references, but leaves _node and _forceTree
        ''' as they are.
        ''' </summary>
        Friend Sub Dispose()
            'called on closure of shop data
            'with this we won't have problems with more than one shop - clear on changeover
            myPath = Nothing
            myFilename = Nothing
            name = Nothing
            id = Nothing
            meta_keywords = Nothing
            meta_title = Nothing
            meta_description = Nothing
            html = Nothing
            _barname = Nothing
            _DisplayPanel = Nothing
        End Sub

        Friend Sub SetNode(ByVal _treenode As TreeNode)
            _node = _treenode 'Used for treeview
        End Sub

        Friend Function GetNode() As TreeNode
            Return _node
        End Function

        Friend Function GetBarName() As String
            Return _barname
        End Function

        ''' <summary>
        ''' An empty file name returns before Load, so every field keeps its default and no file is
        ''' read.
        ''' </summary>
        Friend Sub New(ByVal _filePath As String, ByVal _filename As String)
            'Constructor New
            If _filename = "" Then Exit Sub


            ' A name given without the extension gets one, so "about" becomes "about.info". The
            ' folder is stored as passed, and Load puts a backslash between folder and name.
            If Not _filename.EndsWith(".info") Then


                _filename += ".info"
            End If

            SetFilename(_filename)
            SetFilePath(_filePath)

            Load("")
        End Sub

        Friend Sub New(ByVal _shopPathAndFilename As String)
            'Constructor New with
            If _shopPathAndFilename = "" Then Exit Sub

            If Not _shopPathAndFilename.EndsWith(".info") Then
                _shopPathAndFilename += ".info"
            End If

            ' Splits at the last backslash: "C:\shop\about" gives the file "about.info" and the
            ' folder "C:\shop\", trailing backslash kept. The path needs at least one backslash,
            ' because Substring with a length of -1 throws.
            SetFilename(_shopPathAndFilename.Remove(0, _shopPathAndFilename.LastIndexOf("\") + 1))
            SetFilePath(_shopPathAndFilename.Substring(0, _shopPathAndFilename.LastIndexOf("\")) & "\")
            Load("")
        End Sub

        ''' <summary>
        ''' An empty argument reads myPath\myFilename, and any other argument is read as a full
        ''' path. The name, bar name and meta lookup still come from myFilename, so loading another
        ''' file keeps the current page's identity.
        ''' </summary>
        Friend Sub Load(ByVal _filename As String)
            'Load html version of .info file
            'Will load currect file if not filename sent
            Dim _html As String
            Dim _str As String = ""
            Dim _sr As StreamReader
            Dim metaarray As String()

            If _filename = "" Then
                _str = myPath & "\" & myFilename
            Else
                _str = _filename
            End If

            _sr = New StreamReader(_str)
            _html = _sr.ReadToEnd
            _sr.Close()
            SetName(myFilename)
            SetHtml(_html)

            ' Expects the title at index 0, the description at 1 and the keywords at 2; an array
            ' shorter than three entries makes the indexing below throw.
            metaarray = GetXml.GetMetaForInfopage(GoApplication.ShopData.GetFileName(True), GetName.Replace(".info", ""))
            'return title description (keywords probably not needed but its in the XML)
            SetMetaKeywords(metaarray(2)) '1/10/08
            SetMetaTitle(metaarray(0))
            SetMetadescription(metaarray(1))
            _barname = GetName()
            ' Runs last, so the global reference changes only after the file and its meta data
            ' have loaded without error.
            GoApplication.InfoData = Me
        End Sub

        Friend Sub Save()

            Dim _sw As StreamWriter
            ' Overwrites the file, and WriteLine adds a line break after the html.
            _sw = New StreamWriter(myPath & "\" & myFilename)
            _sw.WriteLine(html)
            _sw.Close()
            _sw = Nothing

            ' GetMetaData packs the strings in the order Load reads them back: title, description,
            ' keywords.
            GetXml.SetMetaForInfopage(CType(GetMetaData(), String()), GoApplication.ShopData.GetFileName(True), GetName.Replace(".info", ""))

            If _forceTree Then
                GoApplication.RepopulateShopTree()
            End If
        End Sub

        Friend Shared Sub Create(ByVal _newFilename As String, ByVal _Name As String)
            Exit Sub
        End Sub

        Private Function GetMetaData()
            ' _array(3) has four slots; only indexes 0 to 2 are filled, and the last stays
            ' Nothing.
            Dim _array(3) As String
            _array(0) = GetMetaTitle()
            _array(1) = GetMetadescription()
            _array(2) = GetMetaKeywords() '1/10/08
            Return _array
        End Function

        Friend Sub SetName(ByVal _name As String)
            Me.name = _name
        End Sub

        Friend Function GetName() As String
            Return name
        End Function

        Friend Function GetMetaKeywords() As String
            Return meta_keywords
        End Function

        Friend Sub SetMetaKeywords(ByVal _keywords As String)
            meta_keywords = _keywords
        End Sub

        Friend Function GetMetaTitle() As String
            Return meta_title
        End Function

        Friend Sub SetMetaTitle(ByVal _title As String)
            meta_title = _title
        End Sub

        Friend Function GetMetadescription() As String
            Return meta_description
        End Function

        Friend Sub SetMetadescription(ByVal _desc As String)
            meta_description = _desc
        End Sub

        Friend Sub SetID(ByVal _id As String)
            Me.id = _id
        End Sub

        Friend Function GetID() As String
            Return id
        End Function

        Friend Sub SetFilename(ByVal _filename As String)
            Me.myFilename = _filename
        End Sub


        ''' <summary>
        ''' Joins myPath and myFilename with no separator, so the result is a full path only when
        ''' myPath ends in a backslash, as the single-argument constructor leaves it.
        ''' </summary>
        Friend Function GetFileName(Optional ByVal _withPath As Boolean = True) As String
            If _withPath Then
                Return myPath & myFilename
            Else
                Return myFilename
            End If
        End Function

        Friend Sub SetFilePath(ByVal _path As String)
            Me.myPath = _path
        End Sub

        Friend Function GetFilePath() As String
            Return myPath
        End Function

        Friend Function GetHtml() As String
            Return html
        End Function

        Friend Sub SetHtml(ByVal _html As String)
            Me.html = _html
        End Sub

    End Class
End Namespace
