' Stand-in for SF4FckEditor.FckEditor, the visual HTML editor of the WebDesign dialog. The real
' control needs a browser engine, which Mono lacks, so this one edits the HTML as text, as
' WebControl does, with the members WebDesign uses: Loadsf4, uploadLinkList, InnerHtml, Header,
' Footer and the settings the designer sets. The link list fills a drop-down above the text;
' picking an entry inserts a link to it at the cursor.

Imports System.ComponentModel

Public Class FckEditor
    Inherits UserControl

    Private ReadOnly htmlBox As New TextBox
    Private ReadOnly linkBox As New ComboBox
    Private _links As New KeyedList
    Private _loadedHtml As String = ""
    Private _edited As Boolean = False

    Public Sub New()
        htmlBox.Multiline = True
        htmlBox.AcceptsReturn = True
        htmlBox.AcceptsTab = True
        htmlBox.WordWrap = False
        htmlBox.ScrollBars = ScrollBars.Both
        htmlBox.Dock = DockStyle.Fill
        linkBox.DropDownStyle = ComboBoxStyle.DropDownList
        linkBox.Dock = DockStyle.Top
        AddHandler htmlBox.TextChanged, AddressOf HtmlBox_TextChanged
        AddHandler linkBox.SelectionChangeCommitted, AddressOf LinkBox_SelectionChangeCommitted
        Controls.Add(htmlBox)
        Controls.Add(linkBox)
    End Sub

    ''' <summary>Text put before the edited HTML in InnerHtml.</summary>
    <DefaultValue("")> Public Property Header As String = ""
    ''' <summary>Text put after the edited HTML in InnerHtml.</summary>
    <DefaultValue("")> Public Property Footer As String = ""
    ''' <summary>The CSS class of the element the page wraps the HTML in (kept for the caller).</summary>
    <DefaultValue("")> Public Property WrapperClass As String = ""
    ''' <summary>The theme's style sheet (kept for the caller; a text editor shows no styles).</summary>
    <DefaultValue("")> Public Property EditorsCSSFile As String = ""
    ''' <summary>The theme's style list (kept for the caller; a text editor shows no styles).</summary>
    <DefaultValue("")> Public Property EditorXMLStyle As String = ""

    ''' <summary>
    ''' The HTML being edited. Read back unchanged until the text is edited.
    ''' </summary>
    <DefaultValue("")> Public Property HtmlContent As String
        Get
            Return If(_edited, htmlBox.Text, _loadedHtml)
        End Get
        Set(ByVal value As String)
            _loadedHtml = If(value, "")
            ' A multi-line TextBox breaks lines on CrLf only.
            htmlBox.Text = _loadedHtml.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            _edited = False
        End Set
    End Property

    ''' <summary>
    ''' Header, the edited HTML and Footer together; setting it sets the HTML to edit.
    ''' </summary>
    <DefaultValue("")> Public Property InnerHtml As String
        Get
            Return Header & HtmlContent & Footer
        End Get
        Set(ByVal value As String)
            HtmlContent = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the HTML to edit with the page's wrapper class, style sheet and style list.
    ''' </summary>
    Public Sub Loadsf4(ByVal _html As String, ByVal _wrapperClass As String, ByVal _cssFile As String, ByVal _xmlStyle As String)
        WrapperClass = _wrapperClass
        EditorsCSSFile = _cssFile
        EditorXMLStyle = _xmlStyle
        HtmlContent = _html
    End Sub

    ''' <summary>
    ''' The pages links can point to: the name shown, and the page file (empty for a group heading).
    ''' </summary>
    Public Sub uploadLinkList(ByVal _list As KeyedList)
        _links = _list
        linkBox.Items.Clear()
        For Each key As Object In _list.Keys
            linkBox.Items.Add(key)
        Next
    End Sub

    Private Sub HtmlBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        _edited = True
    End Sub

    Private Sub LinkBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        If linkBox.SelectedItem Is Nothing Then Return
        Dim page As String = CStr(_links(linkBox.SelectedItem))
        If page = "" Then Return
        htmlBox.SelectedText = "<a href=""" & page & """>" & CStr(linkBox.SelectedItem) & "</a>"
        htmlBox.Focus()
    End Sub

End Class
