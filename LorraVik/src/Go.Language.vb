' Maps form names to per-language text files under config\languages\<current language> in the
' startup folder, and reads or writes strings through IniFile objects. Prepare must run before
' FindText is used for any of the named forms, because only ListTexts is created when the module
' is first used. WriteLine sends the named forms to Control.lan and all other forms to lists.lan.
Imports LorraVik.Language

Module GoLang
    Private ProductTexts As IniFile
    Private CategoryTexts As IniFile
    Private ShopTexts As IniFile
    Private InfoTexts As IniFile
    ''' <summary>
    ''' Created on first use of the module with the language current at that moment, so list lookups
    ''' work even before Prepare; Prepare replaces it.
    ''' </summary>
    Private ListTexts As IniFile = New IniFile(GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\lists.lan")
    Private ArchiveTexts As IniFile
    Private WizardTexts As IniFile
    Private ControlTexts As IniFile
    Private SelectorTexts As IniFile
    Private FtpTexts As IniFile

    ''' <summary>
    ''' Rebuilds every text file object from the language current at call time, so calling it again
    ''' after a language change switches all lookups.
    ''' </summary>
    Public Function Prepare() As Boolean
        Dim productFile, categoryFile, shopFile, infoFile, listsFile, archiveFile, wizardFile, selectorFile, ftpFile As String
        categoryFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\category.lan"
        productFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\product.lan"
        shopFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\shop.lan"
        infoFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\info.lan"
        listsFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\lists.lan"
        archiveFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\archive.lan"
        wizardFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\wizard.lan"
        selectorFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\selector.lan"
        ftpFile = GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\ftp.lan"

        ProductTexts = New IniFile(productFile)
        CategoryTexts = New IniFile(categoryFile)
        ShopTexts = New IniFile(shopFile)
        InfoTexts = New IniFile(infoFile)
        ListTexts = New IniFile(listsFile)
        ArchiveTexts = New IniFile(archiveFile)
        WizardTexts = New IniFile(wizardFile)
        SelectorTexts = New IniFile(selectorFile)
        FtpTexts = New IniFile(ftpFile)

        ' Control.lan is the file that WriteLine writes to for the named forms.
        ControlTexts = New IniFile(GoApplication.StartupPath & "\config\languages\" & LorraVik.Language.Language.currentLanguage & "\Control.lan")
    End Function

    ''' <summary>
    ''' For each column header, passes its text and the list view's name to Sf4Reflection.SetText,
    ''' then hands the column's text and name to SFASK.AskQuestion; the list view itself is never
    ''' reassigned despite ByRef.
    ''' </summary>
    Public Sub SetColumn(ByRef _listview As ListView)
        ' this function working only if the language is indicated by me
        ' I set, also, the column of listview
        For Each item As ColumnHeader In _listview.Columns
            Sf4Reflection.SetText(item, "Text", item.Text, _listview.Name.ToString)
            SFASK.AskQuestion(item.Text, item.Name)
        Next
    End Sub

    ''' <summary>
    ''' FormName picks the file and is also passed as the first argument to GetString. Matching is
    ''' exact and case-sensitive: "FTP" reads ftp.lan, while "Ftp" falls through to lists.lan.
    ''' </summary>
    Public Function FindText(ByVal FormName As String, ByVal ObjectName As String, ByVal _text As String) As String
        Select Case FormName
            Case "Product"
                Return ProductTexts.GetString(FormName, ObjectName, _text)
            Case "Category"
                Return CategoryTexts.GetString(FormName, ObjectName, _text)
            Case "Shop"
                Return ShopTexts.GetString(FormName, ObjectName, _text)
            Case "Info"
                Return InfoTexts.GetString(FormName, ObjectName, _text)
            Case "Archive"
                Return ArchiveTexts.GetString(FormName, ObjectName, _text)
            Case "Wizard"
                Return WizardTexts.GetString(FormName, ObjectName, _text)
            Case "Selector"
                Return SelectorTexts.GetString(FormName, ObjectName, _text)
            Case "FTP"
                Return FtpTexts.GetString(FormName, ObjectName, _text)
            Case Else
                Return ListTexts.GetString(FormName, ObjectName, _text)
        End Select
    End Function

    ''' <summary>
    ''' Example: WriteLine("Shop", name, text) writes into Control.lan, while FindText("Shop", ...)
    ''' reads shop.lan, so the named forms read and write different files; only the remaining forms
    ''' read and write the same lists.lan.
    ''' </summary>
    Public Sub WriteLine(ByVal FormName As String, ByVal ObjectName As String, ByVal _text As String)
        Select Case FormName
            Case "Product"
                ControlTexts.WriteString(FormName, ObjectName, _text)
            Case "Category"
                ControlTexts.WriteString(FormName, ObjectName, _text)
            Case "Shop"
                ControlTexts.WriteString(FormName, ObjectName, _text)
            Case "Info"
                ControlTexts.WriteString(FormName, ObjectName, _text)
            Case "Archive"
                ControlTexts.WriteString(FormName, ObjectName, _text)
            Case "Wizard"
                ControlTexts.WriteString(FormName, ObjectName, _text)
            Case "Selector"
                ControlTexts.WriteString(FormName, ObjectName, _text)
            Case "FTP"
                ControlTexts.WriteString(FormName, ObjectName, _text)
            Case Else
                ListTexts.WriteString(FormName, ObjectName, _text)
        End Select
    End Sub
End Module
