''' <summary>
''' Shows an HTML editor control (SF4WebClass1) in a dialog, offers it links built from the
''' application's shop tree, and hands back the edited page fragment. Loadsf4 first gathers links to
''' info pages, categories and products from tree nodes whose Tag holds a file path, then loads the
''' HTML together with the wrapper class, theme CSS and theme XML. OK copies the editor's inner HTML
''' into a backing field. GetHTML returns that field with the editor's Header and Footer stripped,
''' so callers read it after the dialog closes with OK.
''' </summary>
Public Class WebDesign
    Dim _wrapperclass As String = ""
    Dim _catlist As New SF4FckEditor.KeyedList
    Dim _Productlist As New SF4FckEditor.KeyedList
    Dim _InfoList As New SF4FckEditor.KeyedList
    Public lupdate As Boolean = False
    ''' <summary>
    ''' Puts the same tag on the editor control and on the form.
    ''' </summary>
    Public Sub SetTag(ByVal _tag As String)
        SF4WebClass1.Tag = _tag
        Me.Tag = _tag
    End Sub
    Public Sub Loadsf4(ByVal _htmlString As String, ByVal WrapCategory As String, ByVal ThemeCSS As String)
        ' Rebuilding before loading makes the editor's link list match the current shop tree.
        Me.BuildLinkList()
        _wrapperclass = WrapCategory
        SF4WebClass1.Loadsf4(_htmlString, WrapCategory, ThemeCSS, GoApplication.ThemeXML)
        SF4WebClass1.Focus()
    End Sub
    Private Sub BuildLinkList()
        Dim list As New SF4FckEditor.KeyedList
        Dim counter As Integer = 0
        ' Resetting the three lists on each call keeps entries from earlier loads out of the
        ' merged list.
        _catlist = New SF4FckEditor.KeyedList
        _Productlist = New SF4FckEditor.KeyedList
        _InfoList = New SF4FckEditor.KeyedList

        Dim tree As Windows.Forms.TreeView = GoApplication.GetShopTree

        For Each node As Windows.Forms.TreeNode In tree.Nodes
            LoopChildren(node)
        Next

        ' Each section starts with a heading key that has an empty value, and keys already in the
        ' merged list are skipped, so the earliest section wins: an info page and a category both
        ' named "Contact" keep only the info page link.
        list.Add("InfoPages", "")
        For Each key As String In _InfoList.Keys

            If Not HasKey(list, key) Then list.Add(key, _InfoList(key))
        Next

        list.Add("Categories", "")
        For Each key As String In _catlist.Keys

            If Not HasKey(list, key) Then list.Add(key, _catlist(key))
        Next

        list.Add("Products", "")
        For Each key As String In _Productlist.Keys

            If Not HasKey(list, key) Then list.Add(key, _Productlist(key))
        Next

        SF4WebClass1.uploadLinkList(list)
    End Sub
    ''' <summary>
    ''' Linear scan over the keys, so the merge's cost grows with the product of the list sizes.
    ''' </summary>
    Private Function HasKey(ByVal l As SF4FckEditor.KeyedList, ByVal key As String) As Boolean
        For Each k As String In l.Keys
            If k = key Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' A tagged node gets a link and its children are still visited, an untagged "Layout Pages"
    ''' node cuts off its whole subtree, and other untagged nodes only recurse.
    ''' </summary>
    Private Sub LoopChildren(ByVal _node As Windows.Forms.TreeNode)
        If Not _node.Tag Is Nothing Then
            AddNodeLink(_node)
        ElseIf _node.Text = "Layout Pages" Then
            Return
        End If
        For Each node As Windows.Forms.TreeNode In _node.Nodes
            LoopChildren(node)
        Next
    End Sub
    Private Sub AddNodeLink(ByVal _node As Windows.Forms.TreeNode)

        Dim XMLfile As String = CStr(_node.Tag)
        If XMLfile Is Nothing Then Exit Sub
        ' Keeps the text after the last backslash; with no backslash LastIndexOf gives -1 and
        ' nothing is removed.
        XMLfile = XMLfile.Remove(0, XMLfile.LastIndexOf("\") + 1)

        ' Prefix decides the kind: "sh" files get no link, "ca" go to categories, "pr" to
        ' products. The target is built from the node text, so "Red Shoes" becomes
        ' "Red_Shoes.htm".
        If XMLfile.EndsWith(".xml") Then
            If XMLfile.StartsWith("sh") Then
                XMLfile = Nothing
            ElseIf XMLfile.StartsWith("ca") Then
                XMLfile = Me.RemoveIllegalChars(_node.Text.Replace(" ", "_")) & ".htm"
                If Not HasKey(_catlist, _node.Text) Then _catlist.Add(_node.Text, XMLfile)
            ElseIf XMLfile.StartsWith("pr") Then

                XMLfile = Me.RemoveIllegalChars(_node.Text.Replace(" ", "_")) & ".htm"
                If Not HasKey(_Productlist, _node.Text) Then _Productlist.Add(_node.Text, XMLfile)
            End If
        ElseIf XMLfile.EndsWith(".info") Then
            XMLfile = Me.RemoveIllegalChars(_node.Text.Replace(" ", "_")) & ".htm"
            ' Case-sensitive substring replace, so "home" becomes "index.html" but "Home" stays
            ' "Home.htm".
            XMLfile = XMLfile.Replace("home.htm", "index.html")
            If Not HasKey(_InfoList, _node.Text) Then _InfoList.Add(_node.Text, XMLfile)
        Else
            XMLfile = Nothing
        End If
    End Sub
    Friend Function RemoveIllegalChars(ByVal filename As String) As String
        If filename.ToUpper.StartsWith("HTTP://") Then
        Else
            filename = filename.Replace(":", "_")
            filename = filename.Replace("*", "_")
            filename = filename.Replace("?", "_")
            filename = filename.Replace("<", "_")
            filename = filename.Replace(">", "_")
            filename = filename.Replace("¦", "_")
            filename = filename.Replace("|", "_")
            filename = filename.Replace("\", "_")
            filename = filename.Replace("/", "_")
            filename = filename.Replace("&", "_")
            filename = filename.Replace("""", "_")
        End If
        Return filename
    End Function
    Public Function GetHTML() As String
        Return Innerhtml
    End Function
    Dim _innerhtml As String = ""
    Private Property Innerhtml() As String

        Get

            ' The Footer is stripped only after the Header was, and the trimmed text is stored
            ' back in the field.
            If _innerhtml.StartsWith(SF4WebClass1.Header) Then
                _innerhtml = _innerhtml.Remove(0, SF4WebClass1.Header.Length)
                If _innerhtml.EndsWith(SF4WebClass1.Footer) Then
                    _innerhtml = _innerhtml.Remove(_innerhtml.Length - SF4WebClass1.Footer.Length, SF4WebClass1.Footer.Length)
                End If
            End If
            Return _innerhtml

        End Get
        Set(ByVal value As String)
            _innerhtml = value
        End Set

    End Property
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        ' Only OK captures the editor's HTML; Cancel leaves the field as it was.
        Me.Innerhtml = SF4WebClass1.InnerHtml
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Public Sub New(ByVal display As Boolean)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub
End Class
