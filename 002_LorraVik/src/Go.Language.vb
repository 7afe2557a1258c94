Imports LorraVik.Language

''' <summary>
''' Holds one IniFile per panel area, each read from StartupPath\config\languages\&lt;current
''' language&gt;\. With StartupPath "C:\App" and language "en", product texts come from
''' "C:\App\config\languages\en\product.lan".
''' </summary>
Module GoLang
    Private ProductPanel As IniFile
    Private CategoryPanel As IniFile
    Private ShopPanel As IniFile
    Private InfoPanel As IniFile
    ''' <summary>
    ''' Unlike the other files, this one is built at declaration, so the fallback branch of FindText
    ''' works before Prepare runs. Prepare replaces it with a new instance for the same path.
    ''' </summary>
    Private ListViewPanel As IniFile = New IniFile(GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\lists.lan")
    Private ArchivePanel As IniFile
    Private WizardPanel As IniFile
    Private Control As IniFile
    Private SelectorPanel As IniFile
    Private FTPPanel As IniFile

    ''' <summary>
    ''' Must run before FindText or WriteLine is used with a named form, because those fields are
    ''' Nothing until here. The language is read at call time, so calling it again reloads every
    ''' file from the current language folder.
    ''' </summary>
    Public Function Prepare() As Boolean
        Dim _panel, _Incategory, _inshop, _paninfo, _listsview, _archive, _wizard, _selector, _ftp As String
        _Incategory = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\category.lan"
        _panel = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\product.lan"
        _inshop = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\shop.lan"
        _paninfo = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\info.lan"
        _listsview = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\lists.lan"
        _archive = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\archive.lan"
        _wizard = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\wizard.lan"
        _selector = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\selector.lan"
        _ftp = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\ftp.lan"

        ProductPanel = New IniFile(_panel)
        CategoryPanel = New IniFile(_Incategory)
        ShopPanel = New IniFile(_inshop)
        InfoPanel = New IniFile(_paninfo)
        ListViewPanel = New IniFile(_listsview)
        ArchivePanel = New IniFile(_archive)
        WizardPanel = New IniFile(_wizard)
        SelectorPanel = New IniFile(_selector)
        FTPPanel = New IniFile(_ftp)

        ' Control.lan is the only file WriteLine writes for named forms.
        Control = New IniFile(GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\Control.lan")
    End Function

    Public Sub SetColumn(ByRef _listview As ListView)
        ' this function working only if the language is indicated by me
        ' I set, also, the column of listview
        For Each item As ColumnHeader In _listview.Columns
            ' Each header is passed with its current text and the list view's name. A list view
            ' with no columns is left as it is.
            Sf4Reflection.SetText(item, "Text", item.Text, _listview.Name.ToString)
            SFASK.AskQuestion(item.Text, item.Name)
        Next
    End Sub

    Public Function FindText(ByVal FormName As String, ByVal ObjectName As String, ByVal _text As String) As String
        ' FormName picks the file and is also passed on to GetString. Any name not listed,
        ' including an empty one, falls back to lists.lan.
        Select Case FormName
            Case "Product"
                Return ProductPanel.GetString(FormName, ObjectName, _text)
            Case "Category"
                Return CategoryPanel.GetString(FormName, ObjectName, _text)
            Case "Shop"
                Return ShopPanel.GetString(FormName, ObjectName, _text)
            Case "Info"
                Return InfoPanel.GetString(FormName, ObjectName, _text)
            Case "Archive"
                Return ArchivePanel.GetString(FormName, ObjectName, _text)
            Case "Wizard"
                Return WizardPanel.GetString(FormName, ObjectName, _text)
            Case "Selector"
                Return SelectorPanel.GetString(FormName, ObjectName, _text)
            Case "FTP"
                Return FTPPanel.GetString(FormName, ObjectName, _text)
            Case Else
                Return ListViewPanel.GetString(FormName, ObjectName, _text)
        End Select
    End Function

    Public Sub WriteLine(ByVal FormName As String, ByVal ObjectName As String, ByVal _text As String)
        ' Text written for a named form goes to Control.lan rather than to the file FindText reads
        ' for that form. Only the fallback case reads and writes the same file.
        Select Case FormName
            Case "Product"
                Control.WriteString(FormName, ObjectName, _text)
            Case "Category"
                Control.WriteString(FormName, ObjectName, _text)
            Case "Shop"
                Control.WriteString(FormName, ObjectName, _text)
            Case "Info"
                Control.WriteString(FormName, ObjectName, _text)
            Case "Archive"
                Control.WriteString(FormName, ObjectName, _text)
            Case "Wizard"
                Control.WriteString(FormName, ObjectName, _text)
            Case "Selector"
                Control.WriteString(FormName, ObjectName, _text)
            Case "FTP"
                Control.WriteString(FormName, ObjectName, _text)
            Case Else
                ListViewPanel.WriteString(FormName, ObjectName, _text)
        End Select
    End Sub
End Module
